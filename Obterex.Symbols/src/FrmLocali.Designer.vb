<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLocali
	Inherits System.Windows.Forms.Form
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
	Public WithEvents _CmdCancella_9 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_8 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_7 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_6 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_5 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_4 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_3 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_2 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_1 As System.Windows.Forms.Button
	Public WithEvents _CmdCancella_0 As System.Windows.Forms.Button
	Public WithEvents _TxtDescrizione_9 As System.Windows.Forms.TextBox
	Public WithEvents _TxtDescrizione_8 As System.Windows.Forms.TextBox
	Public WithEvents _TxtDescrizione_7 As System.Windows.Forms.TextBox
	Public WithEvents _TxtDescrizione_6 As System.Windows.Forms.TextBox
	Public WithEvents _TxtDescrizione_5 As System.Windows.Forms.TextBox
	Public WithEvents _TxtDescrizione_4 As System.Windows.Forms.TextBox
	Public WithEvents _TxtDescrizione_3 As System.Windows.Forms.TextBox
	Public WithEvents _TxtDescrizione_2 As System.Windows.Forms.TextBox
	Public WithEvents _TxtDescrizione_1 As System.Windows.Forms.TextBox
	Public WithEvents _TxtDescrizione_0 As System.Windows.Forms.TextBox
	Public WithEvents _Label3_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents _Label3_0 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents _Label1_9 As System.Windows.Forms.Label
	Public WithEvents _Label1_8 As System.Windows.Forms.Label
	Public WithEvents _Label1_7 As System.Windows.Forms.Label
	Public WithEvents _Label1_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents _ImgLocale_9 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgLocale_8 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgLocale_7 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgLocale_6 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgLocale_5 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgLocale_4 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgLocale_3 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgLocale_2 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgLocale_1 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgLocale_0 As System.Windows.Forms.PictureBox
	Public WithEvents CmdCancella As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents ImgLocale As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents TxtDescrizione As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLocali))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CmdSalva = New System.Windows.Forms.Button
		Me._CmdCancella_9 = New System.Windows.Forms.Button
		Me._CmdCancella_8 = New System.Windows.Forms.Button
		Me._CmdCancella_7 = New System.Windows.Forms.Button
		Me._CmdCancella_6 = New System.Windows.Forms.Button
		Me._CmdCancella_5 = New System.Windows.Forms.Button
		Me._CmdCancella_4 = New System.Windows.Forms.Button
		Me._CmdCancella_3 = New System.Windows.Forms.Button
		Me._CmdCancella_2 = New System.Windows.Forms.Button
		Me._CmdCancella_1 = New System.Windows.Forms.Button
		Me._CmdCancella_0 = New System.Windows.Forms.Button
		Me._TxtDescrizione_9 = New System.Windows.Forms.TextBox
		Me._TxtDescrizione_8 = New System.Windows.Forms.TextBox
		Me._TxtDescrizione_7 = New System.Windows.Forms.TextBox
		Me._TxtDescrizione_6 = New System.Windows.Forms.TextBox
		Me._TxtDescrizione_5 = New System.Windows.Forms.TextBox
		Me._TxtDescrizione_4 = New System.Windows.Forms.TextBox
		Me._TxtDescrizione_3 = New System.Windows.Forms.TextBox
		Me._TxtDescrizione_2 = New System.Windows.Forms.TextBox
		Me._TxtDescrizione_1 = New System.Windows.Forms.TextBox
		Me._TxtDescrizione_0 = New System.Windows.Forms.TextBox
		Me._Label3_1 = New System.Windows.Forms.Label
		Me._Label2_1 = New System.Windows.Forms.Label
		Me._Label3_0 = New System.Windows.Forms.Label
		Me._Label2_0 = New System.Windows.Forms.Label
		Me._Label1_9 = New System.Windows.Forms.Label
		Me._Label1_8 = New System.Windows.Forms.Label
		Me._Label1_7 = New System.Windows.Forms.Label
		Me._Label1_6 = New System.Windows.Forms.Label
		Me._Label1_5 = New System.Windows.Forms.Label
		Me._Label1_4 = New System.Windows.Forms.Label
		Me._Label1_3 = New System.Windows.Forms.Label
		Me._Label1_2 = New System.Windows.Forms.Label
		Me._Label1_1 = New System.Windows.Forms.Label
		Me._Label1_0 = New System.Windows.Forms.Label
		Me._ImgLocale_9 = New System.Windows.Forms.PictureBox
		Me._ImgLocale_8 = New System.Windows.Forms.PictureBox
		Me._ImgLocale_7 = New System.Windows.Forms.PictureBox
		Me._ImgLocale_6 = New System.Windows.Forms.PictureBox
		Me._ImgLocale_5 = New System.Windows.Forms.PictureBox
		Me._ImgLocale_4 = New System.Windows.Forms.PictureBox
		Me._ImgLocale_3 = New System.Windows.Forms.PictureBox
		Me._ImgLocale_2 = New System.Windows.Forms.PictureBox
		Me._ImgLocale_1 = New System.Windows.Forms.PictureBox
		Me._ImgLocale_0 = New System.Windows.Forms.PictureBox
		Me.CmdCancella = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
		Me.ImgLocale = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
		Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label2 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.TxtDescrizione = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
		CType(Me._ImgLocale_9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ImgLocale_8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ImgLocale_7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ImgLocale_6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ImgLocale_5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ImgLocale_4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ImgLocale_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ImgLocale_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ImgLocale_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._ImgLocale_0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CmdCancella, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImgLocale, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.TxtDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'CmdSalva
		'
		Me.CmdSalva.BackColor = System.Drawing.SystemColors.Control
		Me.CmdSalva.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdSalva.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdSalva.Location = New System.Drawing.Point(408, 240)
		Me.CmdSalva.Name = "CmdSalva"
		Me.CmdSalva.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdSalva.Size = New System.Drawing.Size(81, 25)
		Me.CmdSalva.TabIndex = 34
		Me.CmdSalva.Text = "&Salva"
		Me.CmdSalva.UseVisualStyleBackColor = False
		'
		'_CmdCancella_9
		'
		Me._CmdCancella_9.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_9.Image = CType(resources.GetObject("_CmdCancella_9.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_9, CType(9, Short))
		Me._CmdCancella_9.Location = New System.Drawing.Point(464, 200)
		Me._CmdCancella_9.Name = "_CmdCancella_9"
		Me._CmdCancella_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_9.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_9.TabIndex = 33
		Me._CmdCancella_9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_9.UseVisualStyleBackColor = False
		'
		'_CmdCancella_8
		'
		Me._CmdCancella_8.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_8.Image = CType(resources.GetObject("_CmdCancella_8.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_8, CType(8, Short))
		Me._CmdCancella_8.Location = New System.Drawing.Point(464, 160)
		Me._CmdCancella_8.Name = "_CmdCancella_8"
		Me._CmdCancella_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_8.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_8.TabIndex = 32
		Me._CmdCancella_8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_8.UseVisualStyleBackColor = False
		'
		'_CmdCancella_7
		'
		Me._CmdCancella_7.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_7.Image = CType(resources.GetObject("_CmdCancella_7.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_7, CType(7, Short))
		Me._CmdCancella_7.Location = New System.Drawing.Point(464, 120)
		Me._CmdCancella_7.Name = "_CmdCancella_7"
		Me._CmdCancella_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_7.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_7.TabIndex = 31
		Me._CmdCancella_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_7.UseVisualStyleBackColor = False
		'
		'_CmdCancella_6
		'
		Me._CmdCancella_6.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_6.Image = CType(resources.GetObject("_CmdCancella_6.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_6, CType(6, Short))
		Me._CmdCancella_6.Location = New System.Drawing.Point(464, 80)
		Me._CmdCancella_6.Name = "_CmdCancella_6"
		Me._CmdCancella_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_6.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_6.TabIndex = 30
		Me._CmdCancella_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_6.UseVisualStyleBackColor = False
		'
		'_CmdCancella_5
		'
		Me._CmdCancella_5.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_5.Image = CType(resources.GetObject("_CmdCancella_5.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_5, CType(5, Short))
		Me._CmdCancella_5.Location = New System.Drawing.Point(464, 40)
		Me._CmdCancella_5.Name = "_CmdCancella_5"
		Me._CmdCancella_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_5.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_5.TabIndex = 29
		Me._CmdCancella_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_5.UseVisualStyleBackColor = False
		'
		'_CmdCancella_4
		'
		Me._CmdCancella_4.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_4.Image = CType(resources.GetObject("_CmdCancella_4.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_4, CType(4, Short))
		Me._CmdCancella_4.Location = New System.Drawing.Point(216, 200)
		Me._CmdCancella_4.Name = "_CmdCancella_4"
		Me._CmdCancella_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_4.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_4.TabIndex = 28
		Me._CmdCancella_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_4.UseVisualStyleBackColor = False
		'
		'_CmdCancella_3
		'
		Me._CmdCancella_3.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_3.Image = CType(resources.GetObject("_CmdCancella_3.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_3, CType(3, Short))
		Me._CmdCancella_3.Location = New System.Drawing.Point(216, 160)
		Me._CmdCancella_3.Name = "_CmdCancella_3"
		Me._CmdCancella_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_3.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_3.TabIndex = 27
		Me._CmdCancella_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_3.UseVisualStyleBackColor = False
		'
		'_CmdCancella_2
		'
		Me._CmdCancella_2.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_2.Image = CType(resources.GetObject("_CmdCancella_2.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_2, CType(2, Short))
		Me._CmdCancella_2.Location = New System.Drawing.Point(216, 120)
		Me._CmdCancella_2.Name = "_CmdCancella_2"
		Me._CmdCancella_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_2.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_2.TabIndex = 26
		Me._CmdCancella_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_2.UseVisualStyleBackColor = False
		'
		'_CmdCancella_1
		'
		Me._CmdCancella_1.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_1.Image = CType(resources.GetObject("_CmdCancella_1.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_1, CType(1, Short))
		Me._CmdCancella_1.Location = New System.Drawing.Point(216, 80)
		Me._CmdCancella_1.Name = "_CmdCancella_1"
		Me._CmdCancella_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_1.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_1.TabIndex = 25
		Me._CmdCancella_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_1.UseVisualStyleBackColor = False
		'
		'_CmdCancella_0
		'
		Me._CmdCancella_0.BackColor = System.Drawing.SystemColors.Control
		Me._CmdCancella_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._CmdCancella_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._CmdCancella_0.Image = CType(resources.GetObject("_CmdCancella_0.Image"), System.Drawing.Image)
		Me.CmdCancella.SetIndex(Me._CmdCancella_0, CType(0, Short))
		Me._CmdCancella_0.Location = New System.Drawing.Point(216, 40)
		Me._CmdCancella_0.Name = "_CmdCancella_0"
		Me._CmdCancella_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._CmdCancella_0.Size = New System.Drawing.Size(25, 25)
		Me._CmdCancella_0.TabIndex = 24
		Me._CmdCancella_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me._CmdCancella_0.UseVisualStyleBackColor = False
		'
		'_TxtDescrizione_9
		'
		Me._TxtDescrizione_9.AcceptsReturn = True
		Me._TxtDescrizione_9.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_9, CType(9, Short))
		Me._TxtDescrizione_9.Location = New System.Drawing.Point(320, 200)
		Me._TxtDescrizione_9.MaxLength = 20
		Me._TxtDescrizione_9.Name = "_TxtDescrizione_9"
		Me._TxtDescrizione_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_9.Size = New System.Drawing.Size(137, 19)
		Me._TxtDescrizione_9.TabIndex = 23
		'
		'_TxtDescrizione_8
		'
		Me._TxtDescrizione_8.AcceptsReturn = True
		Me._TxtDescrizione_8.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_8, CType(8, Short))
		Me._TxtDescrizione_8.Location = New System.Drawing.Point(320, 160)
		Me._TxtDescrizione_8.MaxLength = 20
		Me._TxtDescrizione_8.Name = "_TxtDescrizione_8"
		Me._TxtDescrizione_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_8.Size = New System.Drawing.Size(137, 19)
		Me._TxtDescrizione_8.TabIndex = 22
		'
		'_TxtDescrizione_7
		'
		Me._TxtDescrizione_7.AcceptsReturn = True
		Me._TxtDescrizione_7.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_7, CType(7, Short))
		Me._TxtDescrizione_7.Location = New System.Drawing.Point(320, 120)
		Me._TxtDescrizione_7.MaxLength = 20
		Me._TxtDescrizione_7.Name = "_TxtDescrizione_7"
		Me._TxtDescrizione_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_7.Size = New System.Drawing.Size(137, 19)
		Me._TxtDescrizione_7.TabIndex = 21
		'
		'_TxtDescrizione_6
		'
		Me._TxtDescrizione_6.AcceptsReturn = True
		Me._TxtDescrizione_6.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_6, CType(6, Short))
		Me._TxtDescrizione_6.Location = New System.Drawing.Point(320, 80)
		Me._TxtDescrizione_6.MaxLength = 20
		Me._TxtDescrizione_6.Name = "_TxtDescrizione_6"
		Me._TxtDescrizione_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_6.Size = New System.Drawing.Size(137, 19)
		Me._TxtDescrizione_6.TabIndex = 20
		'
		'_TxtDescrizione_5
		'
		Me._TxtDescrizione_5.AcceptsReturn = True
		Me._TxtDescrizione_5.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_5, CType(5, Short))
		Me._TxtDescrizione_5.Location = New System.Drawing.Point(320, 40)
		Me._TxtDescrizione_5.MaxLength = 20
		Me._TxtDescrizione_5.Name = "_TxtDescrizione_5"
		Me._TxtDescrizione_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_5.Size = New System.Drawing.Size(137, 19)
		Me._TxtDescrizione_5.TabIndex = 19
		'
		'_TxtDescrizione_4
		'
		Me._TxtDescrizione_4.AcceptsReturn = True
		Me._TxtDescrizione_4.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_4, CType(4, Short))
		Me._TxtDescrizione_4.Location = New System.Drawing.Point(80, 200)
		Me._TxtDescrizione_4.MaxLength = 20
		Me._TxtDescrizione_4.Name = "_TxtDescrizione_4"
		Me._TxtDescrizione_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_4.Size = New System.Drawing.Size(129, 19)
		Me._TxtDescrizione_4.TabIndex = 18
		'
		'_TxtDescrizione_3
		'
		Me._TxtDescrizione_3.AcceptsReturn = True
		Me._TxtDescrizione_3.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_3, CType(3, Short))
		Me._TxtDescrizione_3.Location = New System.Drawing.Point(80, 160)
		Me._TxtDescrizione_3.MaxLength = 20
		Me._TxtDescrizione_3.Name = "_TxtDescrizione_3"
		Me._TxtDescrizione_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_3.Size = New System.Drawing.Size(129, 19)
		Me._TxtDescrizione_3.TabIndex = 17
		'
		'_TxtDescrizione_2
		'
		Me._TxtDescrizione_2.AcceptsReturn = True
		Me._TxtDescrizione_2.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_2, CType(2, Short))
		Me._TxtDescrizione_2.Location = New System.Drawing.Point(80, 120)
		Me._TxtDescrizione_2.MaxLength = 20
		Me._TxtDescrizione_2.Name = "_TxtDescrizione_2"
		Me._TxtDescrizione_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_2.Size = New System.Drawing.Size(129, 19)
		Me._TxtDescrizione_2.TabIndex = 16
		'
		'_TxtDescrizione_1
		'
		Me._TxtDescrizione_1.AcceptsReturn = True
		Me._TxtDescrizione_1.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_1, CType(1, Short))
		Me._TxtDescrizione_1.Location = New System.Drawing.Point(80, 80)
		Me._TxtDescrizione_1.MaxLength = 20
		Me._TxtDescrizione_1.Name = "_TxtDescrizione_1"
		Me._TxtDescrizione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_1.Size = New System.Drawing.Size(129, 19)
		Me._TxtDescrizione_1.TabIndex = 15
		'
		'_TxtDescrizione_0
		'
		Me._TxtDescrizione_0.AcceptsReturn = True
		Me._TxtDescrizione_0.BackColor = System.Drawing.SystemColors.Window
		Me._TxtDescrizione_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtDescrizione_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtDescrizione.SetIndex(Me._TxtDescrizione_0, CType(0, Short))
		Me._TxtDescrizione_0.Location = New System.Drawing.Point(80, 40)
		Me._TxtDescrizione_0.MaxLength = 20
		Me._TxtDescrizione_0.Name = "_TxtDescrizione_0"
		Me._TxtDescrizione_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtDescrizione_0.Size = New System.Drawing.Size(129, 19)
		Me._TxtDescrizione_0.TabIndex = 14
		'
		'_Label3_1
		'
		Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
		Me._Label3_1.Location = New System.Drawing.Point(328, 8)
		Me._Label3_1.Name = "_Label3_1"
		Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_1.Size = New System.Drawing.Size(65, 17)
		Me._Label3_1.TabIndex = 13
		Me._Label3_1.Text = "Descrizione"
		'
		'_Label2_1
		'
		Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_1, CType(1, Short))
		Me._Label2_1.Location = New System.Drawing.Point(264, 8)
		Me._Label2_1.Name = "_Label2_1"
		Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_1.Size = New System.Drawing.Size(41, 17)
		Me._Label2_1.TabIndex = 12
		Me._Label2_1.Text = "Simbolo"
		'
		'_Label3_0
		'
		Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.SetIndex(Me._Label3_0, CType(0, Short))
		Me._Label3_0.Location = New System.Drawing.Point(88, 8)
		Me._Label3_0.Name = "_Label3_0"
		Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_0.Size = New System.Drawing.Size(65, 17)
		Me._Label3_0.TabIndex = 11
		Me._Label3_0.Text = "Descrizione"
		'
		'_Label2_0
		'
		Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.SetIndex(Me._Label2_0, CType(0, Short))
		Me._Label2_0.Location = New System.Drawing.Point(24, 8)
		Me._Label2_0.Name = "_Label2_0"
		Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_0.Size = New System.Drawing.Size(41, 17)
		Me._Label2_0.TabIndex = 10
		Me._Label2_0.Text = "Simbolo"
		'
		'_Label1_9
		'
		Me._Label1_9.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_9, CType(9, Short))
		Me._Label1_9.Location = New System.Drawing.Point(240, 200)
		Me._Label1_9.Name = "_Label1_9"
		Me._Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_9.Size = New System.Drawing.Size(33, 25)
		Me._Label1_9.TabIndex = 9
		Me._Label1_9.Text = "10"
		Me._Label1_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_8
		'
		Me._Label1_8.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_8, CType(8, Short))
		Me._Label1_8.Location = New System.Drawing.Point(248, 160)
		Me._Label1_8.Name = "_Label1_8"
		Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_8.Size = New System.Drawing.Size(17, 25)
		Me._Label1_8.TabIndex = 8
		Me._Label1_8.Text = "9"
		Me._Label1_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_7
		'
		Me._Label1_7.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_7, CType(7, Short))
		Me._Label1_7.Location = New System.Drawing.Point(248, 120)
		Me._Label1_7.Name = "_Label1_7"
		Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_7.Size = New System.Drawing.Size(17, 25)
		Me._Label1_7.TabIndex = 7
		Me._Label1_7.Text = "8"
		Me._Label1_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_6
		'
		Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_6, CType(6, Short))
		Me._Label1_6.Location = New System.Drawing.Point(248, 80)
		Me._Label1_6.Name = "_Label1_6"
		Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_6.Size = New System.Drawing.Size(17, 25)
		Me._Label1_6.TabIndex = 6
		Me._Label1_6.Text = "7"
		Me._Label1_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_5
		'
		Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
		Me._Label1_5.Location = New System.Drawing.Point(248, 40)
		Me._Label1_5.Name = "_Label1_5"
		Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_5.Size = New System.Drawing.Size(17, 25)
		Me._Label1_5.TabIndex = 5
		Me._Label1_5.Text = "6"
		Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_4
		'
		Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
		Me._Label1_4.Location = New System.Drawing.Point(8, 200)
		Me._Label1_4.Name = "_Label1_4"
		Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_4.Size = New System.Drawing.Size(17, 25)
		Me._Label1_4.TabIndex = 4
		Me._Label1_4.Text = "5"
		Me._Label1_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_3
		'
		Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
		Me._Label1_3.Location = New System.Drawing.Point(8, 160)
		Me._Label1_3.Name = "_Label1_3"
		Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_3.Size = New System.Drawing.Size(17, 25)
		Me._Label1_3.TabIndex = 3
		Me._Label1_3.Text = "4"
		Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_2
		'
		Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
		Me._Label1_2.Location = New System.Drawing.Point(8, 120)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_2.Size = New System.Drawing.Size(17, 25)
		Me._Label1_2.TabIndex = 2
		Me._Label1_2.Text = "3"
		Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_1
		'
		Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
		Me._Label1_1.Location = New System.Drawing.Point(8, 80)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_1.Size = New System.Drawing.Size(17, 25)
		Me._Label1_1.TabIndex = 1
		Me._Label1_1.Text = "2"
		Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_0
		'
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
		Me._Label1_0.Location = New System.Drawing.Point(8, 40)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(17, 25)
		Me._Label1_0.TabIndex = 0
		Me._Label1_0.Text = "1"
		Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_ImgLocale_9
		'
		Me._ImgLocale_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_9.Image = CType(resources.GetObject("_ImgLocale_9.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_9, CType(9, Short))
		Me._ImgLocale_9.Location = New System.Drawing.Point(272, 192)
		Me._ImgLocale_9.Name = "_ImgLocale_9"
		Me._ImgLocale_9.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_9.TabIndex = 35
		Me._ImgLocale_9.TabStop = False
		'
		'_ImgLocale_8
		'
		Me._ImgLocale_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_8.Image = CType(resources.GetObject("_ImgLocale_8.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_8, CType(8, Short))
		Me._ImgLocale_8.Location = New System.Drawing.Point(272, 152)
		Me._ImgLocale_8.Name = "_ImgLocale_8"
		Me._ImgLocale_8.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_8.TabIndex = 36
		Me._ImgLocale_8.TabStop = False
		'
		'_ImgLocale_7
		'
		Me._ImgLocale_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_7.Image = CType(resources.GetObject("_ImgLocale_7.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_7, CType(7, Short))
		Me._ImgLocale_7.Location = New System.Drawing.Point(272, 112)
		Me._ImgLocale_7.Name = "_ImgLocale_7"
		Me._ImgLocale_7.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_7.TabIndex = 37
		Me._ImgLocale_7.TabStop = False
		'
		'_ImgLocale_6
		'
		Me._ImgLocale_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_6.Image = CType(resources.GetObject("_ImgLocale_6.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_6, CType(6, Short))
		Me._ImgLocale_6.Location = New System.Drawing.Point(272, 72)
		Me._ImgLocale_6.Name = "_ImgLocale_6"
		Me._ImgLocale_6.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_6.TabIndex = 38
		Me._ImgLocale_6.TabStop = False
		'
		'_ImgLocale_5
		'
		Me._ImgLocale_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_5.Image = CType(resources.GetObject("_ImgLocale_5.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_5, CType(5, Short))
		Me._ImgLocale_5.Location = New System.Drawing.Point(272, 32)
		Me._ImgLocale_5.Name = "_ImgLocale_5"
		Me._ImgLocale_5.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_5.TabIndex = 39
		Me._ImgLocale_5.TabStop = False
		'
		'_ImgLocale_4
		'
		Me._ImgLocale_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_4.Image = CType(resources.GetObject("_ImgLocale_4.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_4, CType(4, Short))
		Me._ImgLocale_4.Location = New System.Drawing.Point(32, 192)
		Me._ImgLocale_4.Name = "_ImgLocale_4"
		Me._ImgLocale_4.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_4.TabIndex = 40
		Me._ImgLocale_4.TabStop = False
		'
		'_ImgLocale_3
		'
		Me._ImgLocale_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_3.Image = CType(resources.GetObject("_ImgLocale_3.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_3, CType(3, Short))
		Me._ImgLocale_3.Location = New System.Drawing.Point(32, 152)
		Me._ImgLocale_3.Name = "_ImgLocale_3"
		Me._ImgLocale_3.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_3.TabIndex = 41
		Me._ImgLocale_3.TabStop = False
		'
		'_ImgLocale_2
		'
		Me._ImgLocale_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_2.Image = CType(resources.GetObject("_ImgLocale_2.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_2, CType(2, Short))
		Me._ImgLocale_2.Location = New System.Drawing.Point(32, 112)
		Me._ImgLocale_2.Name = "_ImgLocale_2"
		Me._ImgLocale_2.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_2.TabIndex = 42
		Me._ImgLocale_2.TabStop = False
		'
		'_ImgLocale_1
		'
		Me._ImgLocale_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_1.Image = CType(resources.GetObject("_ImgLocale_1.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_1, CType(1, Short))
		Me._ImgLocale_1.Location = New System.Drawing.Point(32, 72)
		Me._ImgLocale_1.Name = "_ImgLocale_1"
		Me._ImgLocale_1.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_1.TabIndex = 43
		Me._ImgLocale_1.TabStop = False
		'
		'_ImgLocale_0
		'
		Me._ImgLocale_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._ImgLocale_0.Image = CType(resources.GetObject("_ImgLocale_0.Image"), System.Drawing.Image)
		Me.ImgLocale.SetIndex(Me._ImgLocale_0, CType(0, Short))
		Me._ImgLocale_0.Location = New System.Drawing.Point(32, 32)
		Me._ImgLocale_0.Name = "_ImgLocale_0"
		Me._ImgLocale_0.Size = New System.Drawing.Size(36, 36)
		Me._ImgLocale_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me._ImgLocale_0.TabIndex = 44
		Me._ImgLocale_0.TabStop = False
		'
		'FrmLocali
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(498, 275)
		Me.Controls.Add(Me.CmdSalva)
		Me.Controls.Add(Me._CmdCancella_9)
		Me.Controls.Add(Me._CmdCancella_8)
		Me.Controls.Add(Me._CmdCancella_7)
		Me.Controls.Add(Me._CmdCancella_6)
		Me.Controls.Add(Me._CmdCancella_5)
		Me.Controls.Add(Me._CmdCancella_4)
		Me.Controls.Add(Me._CmdCancella_3)
		Me.Controls.Add(Me._CmdCancella_2)
		Me.Controls.Add(Me._CmdCancella_1)
		Me.Controls.Add(Me._CmdCancella_0)
		Me.Controls.Add(Me._TxtDescrizione_9)
		Me.Controls.Add(Me._TxtDescrizione_8)
		Me.Controls.Add(Me._TxtDescrizione_7)
		Me.Controls.Add(Me._TxtDescrizione_6)
		Me.Controls.Add(Me._TxtDescrizione_5)
		Me.Controls.Add(Me._TxtDescrizione_4)
		Me.Controls.Add(Me._TxtDescrizione_3)
		Me.Controls.Add(Me._TxtDescrizione_2)
		Me.Controls.Add(Me._TxtDescrizione_1)
		Me.Controls.Add(Me._TxtDescrizione_0)
		Me.Controls.Add(Me._Label3_1)
		Me.Controls.Add(Me._Label2_1)
		Me.Controls.Add(Me._Label3_0)
		Me.Controls.Add(Me._Label2_0)
		Me.Controls.Add(Me._Label1_9)
		Me.Controls.Add(Me._Label1_8)
		Me.Controls.Add(Me._Label1_7)
		Me.Controls.Add(Me._Label1_6)
		Me.Controls.Add(Me._Label1_5)
		Me.Controls.Add(Me._Label1_4)
		Me.Controls.Add(Me._Label1_3)
		Me.Controls.Add(Me._Label1_2)
		Me.Controls.Add(Me._Label1_1)
		Me.Controls.Add(Me._Label1_0)
		Me.Controls.Add(Me._ImgLocale_9)
		Me.Controls.Add(Me._ImgLocale_8)
		Me.Controls.Add(Me._ImgLocale_7)
		Me.Controls.Add(Me._ImgLocale_6)
		Me.Controls.Add(Me._ImgLocale_5)
		Me.Controls.Add(Me._ImgLocale_4)
		Me.Controls.Add(Me._ImgLocale_3)
		Me.Controls.Add(Me._ImgLocale_2)
		Me.Controls.Add(Me._ImgLocale_1)
		Me.Controls.Add(Me._ImgLocale_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmLocali"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Simboli Locali"
		CType(Me._ImgLocale_9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgLocale_8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgLocale_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgLocale_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgLocale_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgLocale_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgLocale_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgLocale_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgLocale_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._ImgLocale_0, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CmdCancella, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImgLocale, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.TxtDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 

End Class
