<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLanterne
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
	Public WithEvents CmdSalva As System.Windows.Forms.Button
	Public WithEvents CmdCancella As System.Windows.Forms.Button
	Public WithEvents LstLanterne As System.Windows.Forms.ListBox
	Public WithEvents CmdAggiungi As System.Windows.Forms.Button
	Public WithEvents TxtLanterna As System.Windows.Forms.TextBox
	Public WithEvents _CmdEsci_1 As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents CartellaNonFunzionanti As System.Windows.Forms.GroupBox
	Public WithEvents CmdEsci As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents TxtVecchio As System.Windows.Forms.TextBox
	Public WithEvents TxtNuovo As System.Windows.Forms.TextBox
	Public WithEvents _CmdEsci_0 As System.Windows.Forms.Button
	Public WithEvents CmdCambia As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CmbPercorso As System.Windows.Forms.ComboBox
    Public WithEvents OptPercorso As System.Windows.Forms.RadioButton
    Public WithEvents OptTutti As System.Windows.Forms.RadioButton
    Public WithEvents CartellaCambioCodice As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLanterne))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CartellaNonFunzionanti = New System.Windows.Forms.GroupBox()
        Me.CmdSalva = New System.Windows.Forms.Button()
        Me.CmdCancella = New System.Windows.Forms.Button()
        Me.LstLanterne = New System.Windows.Forms.ListBox()
        Me.CmdAggiungi = New System.Windows.Forms.Button()
        Me.TxtLanterna = New System.Windows.Forms.TextBox()
        Me._CmdEsci_1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmdEsci = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtVecchio = New System.Windows.Forms.TextBox()
        Me.TxtNuovo = New System.Windows.Forms.TextBox()
        Me._CmdEsci_0 = New System.Windows.Forms.Button()
        Me.CmdCambia = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.CmbPercorso = New System.Windows.Forms.ComboBox()
        Me.OptPercorso = New System.Windows.Forms.RadioButton()
        Me.OptTutti = New System.Windows.Forms.RadioButton()
        Me.CartellaCambioCodice = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.CartellaNonFunzionanti.SuspendLayout()
        CType(Me.CmdEsci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.CartellaCambioCodice.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CartellaNonFunzionanti
        '
        Me.CartellaNonFunzionanti.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaNonFunzionanti.Controls.Add(Me.CmdSalva)
        Me.CartellaNonFunzionanti.Controls.Add(Me.CmdCancella)
        Me.CartellaNonFunzionanti.Controls.Add(Me.LstLanterne)
        Me.CartellaNonFunzionanti.Controls.Add(Me.CmdAggiungi)
        Me.CartellaNonFunzionanti.Controls.Add(Me.TxtLanterna)
        Me.CartellaNonFunzionanti.Controls.Add(Me._CmdEsci_1)
        Me.CartellaNonFunzionanti.Controls.Add(Me.Label3)
        Me.CartellaNonFunzionanti.Controls.Add(Me.Label4)
        Me.CartellaNonFunzionanti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaNonFunzionanti.Location = New System.Drawing.Point(6, 6)
        Me.CartellaNonFunzionanti.Name = "CartellaNonFunzionanti"
        Me.CartellaNonFunzionanti.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaNonFunzionanti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaNonFunzionanti.Size = New System.Drawing.Size(297, 185)
        Me.CartellaNonFunzionanti.TabIndex = 12
        Me.CartellaNonFunzionanti.TabStop = False

        '
        'CmdSalva
        '
        Me.CmdSalva.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSalva.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSalva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSalva.Location = New System.Drawing.Point(97, 152)
        Me.CmdSalva.Name = "CmdSalva"
        Me.CmdSalva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSalva.Size = New System.Drawing.Size(112, 25)
        Me.CmdSalva.TabIndex = 20
        Me.CmdSalva.Text = "&Salva Modifiche"
        Me.CmdSalva.UseVisualStyleBackColor = False
        '
        'CmdCancella
        '
        Me.CmdCancella.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancella.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancella.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancella.Location = New System.Drawing.Point(49, 98)
        Me.CmdCancella.Name = "CmdCancella"
        Me.CmdCancella.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancella.Size = New System.Drawing.Size(89, 26)
        Me.CmdCancella.TabIndex = 19
        Me.CmdCancella.Text = "Cancella"
        Me.CmdCancella.UseVisualStyleBackColor = False
        '
        'LstLanterne
        '
        Me.LstLanterne.BackColor = System.Drawing.SystemColors.Window
        Me.LstLanterne.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstLanterne.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstLanterne.Location = New System.Drawing.Point(152, 32)
        Me.LstLanterne.Name = "LstLanterne"
        Me.LstLanterne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstLanterne.Size = New System.Drawing.Size(73, 108)
        Me.LstLanterne.Sorted = True
        Me.LstLanterne.TabIndex = 17
        '
        'CmdAggiungi
        '
        Me.CmdAggiungi.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAggiungi.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAggiungi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAggiungi.Location = New System.Drawing.Point(48, 64)
        Me.CmdAggiungi.Name = "CmdAggiungi"
        Me.CmdAggiungi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAggiungi.Size = New System.Drawing.Size(89, 28)
        Me.CmdAggiungi.TabIndex = 16
        Me.CmdAggiungi.Text = "&Aggiungi  -->"
        Me.CmdAggiungi.UseVisualStyleBackColor = False
        '
        'TxtLanterna
        '
        Me.TxtLanterna.AcceptsReturn = True
        Me.TxtLanterna.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLanterna.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtLanterna.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtLanterna.Location = New System.Drawing.Point(104, 32)
        Me.TxtLanterna.MaxLength = 0
        Me.TxtLanterna.Name = "TxtLanterna"
        Me.TxtLanterna.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtLanterna.Size = New System.Drawing.Size(33, 20)
        Me.TxtLanterna.TabIndex = 14
        '
        '_CmdEsci_1
        '
        Me._CmdEsci_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdEsci_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdEsci_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.SetIndex(Me._CmdEsci_1, CType(1, Short))
        Me._CmdEsci_1.Location = New System.Drawing.Point(216, 152)
        Me._CmdEsci_1.Name = "_CmdEsci_1"
        Me._CmdEsci_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdEsci_1.Size = New System.Drawing.Size(73, 25)
        Me._CmdEsci_1.TabIndex = 13
        Me._CmdEsci_1.Text = "&Esci"
        Me._CmdEsci_1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(152, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Elenco"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 25)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Codice Lanterna"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Vecchio Codice"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(160, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 25)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nuovo Codice"
        '
        'TxtVecchio
        '
        Me.TxtVecchio.AcceptsReturn = True
        Me.TxtVecchio.BackColor = System.Drawing.SystemColors.Window
        Me.TxtVecchio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtVecchio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtVecchio.Location = New System.Drawing.Point(96, 24)
        Me.TxtVecchio.MaxLength = 0
        Me.TxtVecchio.Name = "TxtVecchio"
        Me.TxtVecchio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtVecchio.Size = New System.Drawing.Size(33, 20)
        Me.TxtVecchio.TabIndex = 3
        '
        'TxtNuovo
        '
        Me.TxtNuovo.AcceptsReturn = True
        Me.TxtNuovo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNuovo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNuovo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNuovo.Location = New System.Drawing.Point(248, 24)
        Me.TxtNuovo.MaxLength = 0
        Me.TxtNuovo.Name = "TxtNuovo"
        Me.TxtNuovo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNuovo.Size = New System.Drawing.Size(33, 20)
        Me.TxtNuovo.TabIndex = 5
        '
        '_CmdEsci_0
        '
        Me._CmdEsci_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdEsci_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdEsci_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdEsci_0.Location = New System.Drawing.Point(216, 152)
        Me._CmdEsci_0.Name = "_CmdEsci_0"
        Me._CmdEsci_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdEsci_0.Size = New System.Drawing.Size(73, 25)
        Me._CmdEsci_0.TabIndex = 7
        Me._CmdEsci_0.Text = "&Esci"
        Me._CmdEsci_0.UseVisualStyleBackColor = False
        '
        'CmdCambia
        '
        Me.CmdCambia.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCambia.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCambia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCambia.Location = New System.Drawing.Point(128, 152)
        Me.CmdCambia.Name = "CmdCambia"
        Me.CmdCambia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCambia.Size = New System.Drawing.Size(73, 25)
        Me.CmdCambia.TabIndex = 6
        Me.CmdCambia.Text = "&Cambia"
        Me.CmdCambia.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.CmbPercorso)
        Me.Frame1.Controls.Add(Me.OptPercorso)
        Me.Frame1.Controls.Add(Me.OptTutti)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 48)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(281, 89)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Cambia in:"
        '
        'CmbPercorso
        '
        Me.CmbPercorso.BackColor = System.Drawing.SystemColors.Window
        Me.CmbPercorso.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbPercorso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPercorso.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPercorso.Location = New System.Drawing.Point(144, 48)
        Me.CmbPercorso.Name = "CmbPercorso"
        Me.CmbPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbPercorso.Size = New System.Drawing.Size(129, 21)
        Me.CmbPercorso.TabIndex = 11
        '
        'OptPercorso
        '
        Me.OptPercorso.BackColor = System.Drawing.SystemColors.Control
        Me.OptPercorso.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPercorso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPercorso.Location = New System.Drawing.Point(14, 47)
        Me.OptPercorso.Name = "OptPercorso"
        Me.OptPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPercorso.Size = New System.Drawing.Size(124, 21)
        Me.OptPercorso.TabIndex = 10
        Me.OptPercorso.Text = "Solo Percorso"
        Me.OptPercorso.UseVisualStyleBackColor = False
        '
        'OptTutti
        '
        Me.OptTutti.BackColor = System.Drawing.SystemColors.Control
        Me.OptTutti.Checked = True
        Me.OptTutti.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptTutti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTutti.Location = New System.Drawing.Point(14, 16)
        Me.OptTutti.Name = "OptTutti"
        Me.OptTutti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptTutti.Size = New System.Drawing.Size(97, 33)
        Me.OptTutti.TabIndex = 9
        Me.OptTutti.TabStop = True
        Me.OptTutti.Text = "Tutti i percorsi"
        Me.OptTutti.UseVisualStyleBackColor = False
        '
        'CartellaCambioCodice
        '
        Me.CartellaCambioCodice.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaCambioCodice.Controls.Add(Me.Frame1)
        Me.CartellaCambioCodice.Controls.Add(Me.CmdCambia)
        Me.CartellaCambioCodice.Controls.Add(Me._CmdEsci_0)
        Me.CartellaCambioCodice.Controls.Add(Me.TxtNuovo)
        Me.CartellaCambioCodice.Controls.Add(Me.TxtVecchio)
        Me.CartellaCambioCodice.Controls.Add(Me.Label2)
        Me.CartellaCambioCodice.Controls.Add(Me.Label1)
        Me.CartellaCambioCodice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaCambioCodice.Location = New System.Drawing.Point(6, 6)
        Me.CartellaCambioCodice.Name = "CartellaCambioCodice"
        Me.CartellaCambioCodice.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaCambioCodice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaCambioCodice.Size = New System.Drawing.Size(297, 185)
        Me.CartellaCambioCodice.TabIndex = 0
        Me.CartellaCambioCodice.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(2, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(314, 219)
        Me.TabControl1.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CartellaNonFunzionanti)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(306, 193)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Lanterne mancanti"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.CartellaCambioCodice)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(306, 193)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cambio codice"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'FrmLanterne
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(317, 226)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLanterne"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Lanterne"
        Me.CartellaNonFunzionanti.ResumeLayout(False)
        Me.CartellaNonFunzionanti.PerformLayout()
        CType(Me.CmdEsci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.CartellaCambioCodice.ResumeLayout(False)
        Me.CartellaCambioCodice.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
