<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGriglieScore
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
	Public WithEvents CmdCrea As System.Windows.Forms.Button
	Public WithEvents CmdEsci As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_3 As System.Windows.Forms.Button
	Public WithEvents _CmdSposta_3 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_2 As System.Windows.Forms.Button
	Public WithEvents _CmdSposta_2 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_1 As System.Windows.Forms.Button
	Public WithEvents _CmdSposta_1 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_0 As System.Windows.Forms.Button
	Public WithEvents _CmdSposta_0 As System.Windows.Forms.Button
	Public WithEvents _LstLancio_3 As System.Windows.Forms.ListBox
	Public WithEvents _LstLancio_2 As System.Windows.Forms.ListBox
	Public WithEvents _LstLancio_1 As System.Windows.Forms.ListBox
	Public WithEvents _LstLancio_0 As System.Windows.Forms.ListBox
	Public WithEvents LstCategorie As System.Windows.Forms.ListBox
	Public WithEvents _LblTempo_3 As System.Windows.Forms.Label
	Public WithEvents _LblTempo_2 As System.Windows.Forms.Label
	Public WithEvents _LblTempo_1 As System.Windows.Forms.Label
	Public WithEvents _LblTempo_0 As System.Windows.Forms.Label
	Public WithEvents _Label3_3 As System.Windows.Forms.Label
	Public WithEvents _Label3_2 As System.Windows.Forms.Label
	Public WithEvents _Label3_1 As System.Windows.Forms.Label
	Public WithEvents _Label3_0 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents CmdCancella As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents CmdSposta As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents LblTempo As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents LstLancio As Microsoft.VisualBasic.Compatibility.VB6.ListBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGriglieScore))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdCrea = New System.Windows.Forms.Button()
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me._CmdCancella_3 = New System.Windows.Forms.Button()
        Me._CmdSposta_3 = New System.Windows.Forms.Button()
        Me._CmdCancella_2 = New System.Windows.Forms.Button()
        Me._CmdSposta_2 = New System.Windows.Forms.Button()
        Me._CmdCancella_1 = New System.Windows.Forms.Button()
        Me._CmdSposta_1 = New System.Windows.Forms.Button()
        Me._CmdCancella_0 = New System.Windows.Forms.Button()
        Me._CmdSposta_0 = New System.Windows.Forms.Button()
        Me._LstLancio_3 = New System.Windows.Forms.ListBox()
        Me._LstLancio_2 = New System.Windows.Forms.ListBox()
        Me._LstLancio_1 = New System.Windows.Forms.ListBox()
        Me._LstLancio_0 = New System.Windows.Forms.ListBox()
        Me.LstCategorie = New System.Windows.Forms.ListBox()
        Me._LblTempo_3 = New System.Windows.Forms.Label()
        Me._LblTempo_2 = New System.Windows.Forms.Label()
        Me._LblTempo_1 = New System.Windows.Forms.Label()
        Me._LblTempo_0 = New System.Windows.Forms.Label()
        Me._Label3_3 = New System.Windows.Forms.Label()
        Me._Label3_2 = New System.Windows.Forms.Label()
        Me._Label3_1 = New System.Windows.Forms.Label()
        Me._Label3_0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmdCancella = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdSposta = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.LblTempo = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.LstLancio = New Microsoft.VisualBasic.Compatibility.VB6.ListBoxArray(Me.components)
        Me.txtMin = New System.Windows.Forms.NumericUpDown()
        CType(Me.CmdCancella, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdSposta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblTempo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LstLancio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdCrea
        '
        Me.CmdCrea.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCrea.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCrea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCrea.Location = New System.Drawing.Point(368, 328)
        Me.CmdCrea.Name = "CmdCrea"
        Me.CmdCrea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCrea.Size = New System.Drawing.Size(73, 25)
        Me.CmdCrea.TabIndex = 26
        Me.CmdCrea.Text = "&Crea Griglie"
        Me.CmdCrea.UseVisualStyleBackColor = False
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(272, 328)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(73, 25)
        Me.CmdEsci.TabIndex = 25
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        '_CmdCancella_3
        '
        Me._CmdCancella_3.BackColor = System.Drawing.SystemColors.Control
        Me._CmdCancella_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdCancella_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancella.SetIndex(Me._CmdCancella_3, CType(3, Short))
        Me._CmdCancella_3.Location = New System.Drawing.Point(160, 296)
        Me._CmdCancella_3.Name = "_CmdCancella_3"
        Me._CmdCancella_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdCancella_3.Size = New System.Drawing.Size(49, 24)
        Me._CmdCancella_3.TabIndex = 24
        Me._CmdCancella_3.Text = "<---"
        Me._CmdCancella_3.UseVisualStyleBackColor = False
        '
        '_CmdSposta_3
        '
        Me._CmdSposta_3.BackColor = System.Drawing.SystemColors.Control
        Me._CmdSposta_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdSposta_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSposta.SetIndex(Me._CmdSposta_3, CType(3, Short))
        Me._CmdSposta_3.Location = New System.Drawing.Point(160, 264)
        Me._CmdSposta_3.Name = "_CmdSposta_3"
        Me._CmdSposta_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdSposta_3.Size = New System.Drawing.Size(49, 25)
        Me._CmdSposta_3.TabIndex = 23
        Me._CmdSposta_3.Text = "--->"
        Me._CmdSposta_3.UseVisualStyleBackColor = False
        '
        '_CmdCancella_2
        '
        Me._CmdCancella_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdCancella_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdCancella_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancella.SetIndex(Me._CmdCancella_2, CType(2, Short))
        Me._CmdCancella_2.Location = New System.Drawing.Point(160, 224)
        Me._CmdCancella_2.Name = "_CmdCancella_2"
        Me._CmdCancella_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdCancella_2.Size = New System.Drawing.Size(49, 24)
        Me._CmdCancella_2.TabIndex = 22
        Me._CmdCancella_2.Text = "<---"
        Me._CmdCancella_2.UseVisualStyleBackColor = False
        '
        '_CmdSposta_2
        '
        Me._CmdSposta_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdSposta_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdSposta_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSposta.SetIndex(Me._CmdSposta_2, CType(2, Short))
        Me._CmdSposta_2.Location = New System.Drawing.Point(160, 192)
        Me._CmdSposta_2.Name = "_CmdSposta_2"
        Me._CmdSposta_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdSposta_2.Size = New System.Drawing.Size(49, 25)
        Me._CmdSposta_2.TabIndex = 21
        Me._CmdSposta_2.Text = "--->"
        Me._CmdSposta_2.UseVisualStyleBackColor = False
        '
        '_CmdCancella_1
        '
        Me._CmdCancella_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdCancella_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdCancella_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancella.SetIndex(Me._CmdCancella_1, CType(1, Short))
        Me._CmdCancella_1.Location = New System.Drawing.Point(160, 152)
        Me._CmdCancella_1.Name = "_CmdCancella_1"
        Me._CmdCancella_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdCancella_1.Size = New System.Drawing.Size(49, 24)
        Me._CmdCancella_1.TabIndex = 20
        Me._CmdCancella_1.Text = "<---"
        Me._CmdCancella_1.UseVisualStyleBackColor = False
        '
        '_CmdSposta_1
        '
        Me._CmdSposta_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdSposta_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdSposta_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSposta.SetIndex(Me._CmdSposta_1, CType(1, Short))
        Me._CmdSposta_1.Location = New System.Drawing.Point(160, 120)
        Me._CmdSposta_1.Name = "_CmdSposta_1"
        Me._CmdSposta_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdSposta_1.Size = New System.Drawing.Size(49, 25)
        Me._CmdSposta_1.TabIndex = 19
        Me._CmdSposta_1.Text = "--->"
        Me._CmdSposta_1.UseVisualStyleBackColor = False
        '
        '_CmdCancella_0
        '
        Me._CmdCancella_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdCancella_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdCancella_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancella.SetIndex(Me._CmdCancella_0, CType(0, Short))
        Me._CmdCancella_0.Location = New System.Drawing.Point(160, 80)
        Me._CmdCancella_0.Name = "_CmdCancella_0"
        Me._CmdCancella_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdCancella_0.Size = New System.Drawing.Size(49, 24)
        Me._CmdCancella_0.TabIndex = 18
        Me._CmdCancella_0.Text = "<---"
        Me._CmdCancella_0.UseVisualStyleBackColor = False
        '
        '_CmdSposta_0
        '
        Me._CmdSposta_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdSposta_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdSposta_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSposta.SetIndex(Me._CmdSposta_0, CType(0, Short))
        Me._CmdSposta_0.Location = New System.Drawing.Point(160, 48)
        Me._CmdSposta_0.Name = "_CmdSposta_0"
        Me._CmdSposta_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdSposta_0.Size = New System.Drawing.Size(49, 25)
        Me._CmdSposta_0.TabIndex = 13
        Me._CmdSposta_0.Text = "--->"
        Me._CmdSposta_0.UseVisualStyleBackColor = False
        '
        '_LstLancio_3
        '
        Me._LstLancio_3.BackColor = System.Drawing.SystemColors.Window
        Me._LstLancio_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LstLancio_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstLancio.SetIndex(Me._LstLancio_3, CType(3, Short))
        Me._LstLancio_3.Location = New System.Drawing.Point(216, 264)
        Me._LstLancio_3.Name = "_LstLancio_3"
        Me._LstLancio_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LstLancio_3.Size = New System.Drawing.Size(113, 56)
        Me._LstLancio_3.TabIndex = 7
        '
        '_LstLancio_2
        '
        Me._LstLancio_2.BackColor = System.Drawing.SystemColors.Window
        Me._LstLancio_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LstLancio_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstLancio.SetIndex(Me._LstLancio_2, CType(2, Short))
        Me._LstLancio_2.Location = New System.Drawing.Point(216, 192)
        Me._LstLancio_2.Name = "_LstLancio_2"
        Me._LstLancio_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LstLancio_2.Size = New System.Drawing.Size(113, 56)
        Me._LstLancio_2.TabIndex = 6
        '
        '_LstLancio_1
        '
        Me._LstLancio_1.BackColor = System.Drawing.SystemColors.Window
        Me._LstLancio_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LstLancio_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstLancio.SetIndex(Me._LstLancio_1, CType(1, Short))
        Me._LstLancio_1.Location = New System.Drawing.Point(216, 120)
        Me._LstLancio_1.Name = "_LstLancio_1"
        Me._LstLancio_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LstLancio_1.Size = New System.Drawing.Size(113, 56)
        Me._LstLancio_1.TabIndex = 5
        '
        '_LstLancio_0
        '
        Me._LstLancio_0.BackColor = System.Drawing.SystemColors.Window
        Me._LstLancio_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LstLancio_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstLancio.SetIndex(Me._LstLancio_0, CType(0, Short))
        Me._LstLancio_0.Location = New System.Drawing.Point(216, 48)
        Me._LstLancio_0.Name = "_LstLancio_0"
        Me._LstLancio_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LstLancio_0.Size = New System.Drawing.Size(113, 56)
        Me._LstLancio_0.TabIndex = 4
        '
        'LstCategorie
        '
        Me.LstCategorie.BackColor = System.Drawing.SystemColors.Window
        Me.LstCategorie.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstCategorie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstCategorie.Location = New System.Drawing.Point(16, 48)
        Me.LstCategorie.Name = "LstCategorie"
        Me.LstCategorie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstCategorie.Size = New System.Drawing.Size(137, 277)
        Me.LstCategorie.TabIndex = 3
        '
        '_LblTempo_3
        '
        Me._LblTempo_3.BackColor = System.Drawing.SystemColors.Control
        Me._LblTempo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblTempo_3.Font = New System.Drawing.Font("Verdana", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblTempo_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblTempo.SetIndex(Me._LblTempo_3, CType(3, Short))
        Me._LblTempo_3.Location = New System.Drawing.Point(336, 272)
        Me._LblTempo_3.Name = "_LblTempo_3"
        Me._LblTempo_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblTempo_3.Size = New System.Drawing.Size(105, 33)
        Me._LblTempo_3.TabIndex = 17
        Me._LblTempo_3.Text = "0.00"
        Me._LblTempo_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblTempo_2
        '
        Me._LblTempo_2.BackColor = System.Drawing.SystemColors.Control
        Me._LblTempo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblTempo_2.Font = New System.Drawing.Font("Verdana", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblTempo_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblTempo.SetIndex(Me._LblTempo_2, CType(2, Short))
        Me._LblTempo_2.Location = New System.Drawing.Point(336, 208)
        Me._LblTempo_2.Name = "_LblTempo_2"
        Me._LblTempo_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblTempo_2.Size = New System.Drawing.Size(105, 33)
        Me._LblTempo_2.TabIndex = 16
        Me._LblTempo_2.Text = "0.00"
        Me._LblTempo_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblTempo_1
        '
        Me._LblTempo_1.BackColor = System.Drawing.SystemColors.Control
        Me._LblTempo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblTempo_1.Font = New System.Drawing.Font("Verdana", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblTempo_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblTempo.SetIndex(Me._LblTempo_1, CType(1, Short))
        Me._LblTempo_1.Location = New System.Drawing.Point(336, 136)
        Me._LblTempo_1.Name = "_LblTempo_1"
        Me._LblTempo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblTempo_1.Size = New System.Drawing.Size(105, 33)
        Me._LblTempo_1.TabIndex = 15
        Me._LblTempo_1.Text = "0.00"
        Me._LblTempo_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblTempo_0
        '
        Me._LblTempo_0.BackColor = System.Drawing.SystemColors.Control
        Me._LblTempo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblTempo_0.Font = New System.Drawing.Font("Verdana", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblTempo_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LblTempo.SetIndex(Me._LblTempo_0, CType(0, Short))
        Me._LblTempo_0.Location = New System.Drawing.Point(336, 56)
        Me._LblTempo_0.Name = "_LblTempo_0"
        Me._LblTempo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblTempo_0.Size = New System.Drawing.Size(105, 33)
        Me._LblTempo_0.TabIndex = 14
        Me._LblTempo_0.Text = "0.00"
        Me._LblTempo_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label3_3
        '
        Me._Label3_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_3, CType(3, Short))
        Me._Label3_3.Location = New System.Drawing.Point(224, 248)
        Me._Label3_3.Name = "_Label3_3"
        Me._Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_3.Size = New System.Drawing.Size(81, 17)
        Me._Label3_3.TabIndex = 12
        Me._Label3_3.Text = "4° LANCIO"
        '
        '_Label3_2
        '
        Me._Label3_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_2, CType(2, Short))
        Me._Label3_2.Location = New System.Drawing.Point(224, 176)
        Me._Label3_2.Name = "_Label3_2"
        Me._Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_2.Size = New System.Drawing.Size(81, 17)
        Me._Label3_2.TabIndex = 11
        Me._Label3_2.Text = "3° LANCIO"
        '
        '_Label3_1
        '
        Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
        Me._Label3_1.Location = New System.Drawing.Point(224, 104)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(81, 17)
        Me._Label3_1.TabIndex = 10
        Me._Label3_1.Text = "2° LANCIO"
        '
        '_Label3_0
        '
        Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
        Me._Label3_0.Location = New System.Drawing.Point(224, 32)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(81, 17)
        Me._Label3_0.TabIndex = 9
        Me._Label3_0.Text = "1° LANCIO"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "CATEGORIE"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(312, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Minuti Distacco"
        '
        'txtMin
        '
        Me.txtMin.Location = New System.Drawing.Point(399, 8)
        Me.txtMin.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.txtMin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Size = New System.Drawing.Size(42, 20)
        Me.txtMin.TabIndex = 27
        Me.txtMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FrmGriglieScore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(451, 360)
        Me.Controls.Add(Me.txtMin)
        Me.Controls.Add(Me.CmdCrea)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me._CmdCancella_3)
        Me.Controls.Add(Me._CmdSposta_3)
        Me.Controls.Add(Me._CmdCancella_2)
        Me.Controls.Add(Me._CmdSposta_2)
        Me.Controls.Add(Me._CmdCancella_1)
        Me.Controls.Add(Me._CmdSposta_1)
        Me.Controls.Add(Me._CmdCancella_0)
        Me.Controls.Add(Me._CmdSposta_0)
        Me.Controls.Add(Me._LstLancio_3)
        Me.Controls.Add(Me._LstLancio_2)
        Me.Controls.Add(Me._LstLancio_1)
        Me.Controls.Add(Me._LstLancio_0)
        Me.Controls.Add(Me.LstCategorie)
        Me.Controls.Add(Me._LblTempo_3)
        Me.Controls.Add(Me._LblTempo_2)
        Me.Controls.Add(Me._LblTempo_1)
        Me.Controls.Add(Me._LblTempo_0)
        Me.Controls.Add(Me._Label3_3)
        Me.Controls.Add(Me._Label3_2)
        Me.Controls.Add(Me._Label3_1)
        Me.Controls.Add(Me._Label3_0)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGriglieScore"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Griglie"
        CType(Me.CmdCancella, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdSposta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblTempo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LstLancio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtMin As System.Windows.Forms.NumericUpDown
#End Region
End Class
