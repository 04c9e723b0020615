<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSpeciali
    Inherits System.Windows.Forms.Form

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
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _CmdCancella_4 As System.Windows.Forms.Button
    Public WithEvents _CmbPunto_4 As System.Windows.Forms.ComboBox
    Public WithEvents _TxtDistanza_4 As System.Windows.Forms.TextBox
    Public WithEvents _ImgPunto_4 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgSpeciale_4 As System.Windows.Forms.PictureBox
    Public WithEvents _LblNessun_4 As System.Windows.Forms.Label
    Public WithEvents _Punto_4 As System.Windows.Forms.GroupBox
    Public WithEvents _CmdCancella_3 As System.Windows.Forms.Button
    Public WithEvents _CmbPunto_3 As System.Windows.Forms.ComboBox
    Public WithEvents _TxtDistanza_3 As System.Windows.Forms.TextBox
    Public WithEvents _ImgPunto_3 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgSpeciale_3 As System.Windows.Forms.PictureBox
    Public WithEvents _LblNessun_3 As System.Windows.Forms.Label
    Public WithEvents _Punto_3 As System.Windows.Forms.GroupBox
    Public WithEvents _CmdCancella_2 As System.Windows.Forms.Button
    Public WithEvents _CmbPunto_2 As System.Windows.Forms.ComboBox
    Public WithEvents _TxtDistanza_2 As System.Windows.Forms.TextBox
    Public WithEvents _ImgPunto_2 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgSpeciale_2 As System.Windows.Forms.PictureBox
    Public WithEvents _LblNessun_2 As System.Windows.Forms.Label
    Public WithEvents _Punto_2 As System.Windows.Forms.GroupBox
    Public WithEvents _CmdCancella_1 As System.Windows.Forms.Button
    Public WithEvents _CmbPunto_1 As System.Windows.Forms.ComboBox
    Public WithEvents _TxtDistanza_1 As System.Windows.Forms.TextBox
    Public WithEvents _ImgPunto_1 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgSpeciale_1 As System.Windows.Forms.PictureBox
    Public WithEvents _LblNessun_1 As System.Windows.Forms.Label
    Public WithEvents _Punto_1 As System.Windows.Forms.GroupBox
    Public WithEvents _CmdCancella_0 As System.Windows.Forms.Button
    Public WithEvents _CmbPunto_0 As System.Windows.Forms.ComboBox
    Public WithEvents _TxtDistanza_0 As System.Windows.Forms.TextBox
    Public WithEvents _ImgPunto_0 As System.Windows.Forms.PictureBox
    Public WithEvents _ImgSpeciale_0 As System.Windows.Forms.PictureBox
    Public WithEvents _LblNessun_0 As System.Windows.Forms.Label
    Public WithEvents _Punto_0 As System.Windows.Forms.GroupBox
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents CmbPunto As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents CmdCancella As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents ImgPunto As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents ImgSpeciale As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents LblNessun As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Punto As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents TxtDistanza As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSpeciali))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Punto_4 = New System.Windows.Forms.GroupBox()
        Me._CmdCancella_4 = New System.Windows.Forms.Button()
        Me._CmbPunto_4 = New System.Windows.Forms.ComboBox()
        Me._TxtDistanza_4 = New System.Windows.Forms.TextBox()
        Me._ImgPunto_4 = New System.Windows.Forms.PictureBox()
        Me._ImgSpeciale_4 = New System.Windows.Forms.PictureBox()
        Me._LblNessun_4 = New System.Windows.Forms.Label()
        Me._Punto_3 = New System.Windows.Forms.GroupBox()
        Me._CmdCancella_3 = New System.Windows.Forms.Button()
        Me._CmbPunto_3 = New System.Windows.Forms.ComboBox()
        Me._TxtDistanza_3 = New System.Windows.Forms.TextBox()
        Me._ImgPunto_3 = New System.Windows.Forms.PictureBox()
        Me._ImgSpeciale_3 = New System.Windows.Forms.PictureBox()
        Me._LblNessun_3 = New System.Windows.Forms.Label()
        Me._Punto_2 = New System.Windows.Forms.GroupBox()
        Me._CmdCancella_2 = New System.Windows.Forms.Button()
        Me._CmbPunto_2 = New System.Windows.Forms.ComboBox()
        Me._TxtDistanza_2 = New System.Windows.Forms.TextBox()
        Me._ImgPunto_2 = New System.Windows.Forms.PictureBox()
        Me._ImgSpeciale_2 = New System.Windows.Forms.PictureBox()
        Me._LblNessun_2 = New System.Windows.Forms.Label()
        Me._Punto_1 = New System.Windows.Forms.GroupBox()
        Me._CmdCancella_1 = New System.Windows.Forms.Button()
        Me._CmbPunto_1 = New System.Windows.Forms.ComboBox()
        Me._TxtDistanza_1 = New System.Windows.Forms.TextBox()
        Me._ImgPunto_1 = New System.Windows.Forms.PictureBox()
        Me._ImgSpeciale_1 = New System.Windows.Forms.PictureBox()
        Me._LblNessun_1 = New System.Windows.Forms.Label()
        Me._Punto_0 = New System.Windows.Forms.GroupBox()
        Me._CmdCancella_0 = New System.Windows.Forms.Button()
        Me._CmbPunto_0 = New System.Windows.Forms.ComboBox()
        Me._TxtDistanza_0 = New System.Windows.Forms.TextBox()
        Me._ImgPunto_0 = New System.Windows.Forms.PictureBox()
        Me._ImgSpeciale_0 = New System.Windows.Forms.PictureBox()
        Me._LblNessun_0 = New System.Windows.Forms.Label()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbPunto = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.CmdCancella = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.ImgPunto = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.ImgSpeciale = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.LblNessun = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Punto = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.TxtDistanza = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me._Punto_4.SuspendLayout()
        CType(Me._ImgPunto_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgSpeciale_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Punto_3.SuspendLayout()
        CType(Me._ImgPunto_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgSpeciale_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Punto_2.SuspendLayout()
        CType(Me._ImgPunto_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgSpeciale_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Punto_1.SuspendLayout()
        CType(Me._ImgPunto_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgSpeciale_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Punto_0.SuspendLayout()
        CType(Me._ImgPunto_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgSpeciale_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbPunto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmdCancella, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPunto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgSpeciale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblNessun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Punto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDistanza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Punto_4
        '
        Me._Punto_4.BackColor = System.Drawing.SystemColors.Control
        Me._Punto_4.Controls.Add(Me._CmdCancella_4)
        Me._Punto_4.Controls.Add(Me._CmbPunto_4)
        Me._Punto_4.Controls.Add(Me._TxtDistanza_4)
        Me._Punto_4.Controls.Add(Me._ImgPunto_4)
        Me._Punto_4.Controls.Add(Me._ImgSpeciale_4)
        Me._Punto_4.Controls.Add(Me._LblNessun_4)
        Me._Punto_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Punto.SetIndex(Me._Punto_4, CType(4, Short))
        Me._Punto_4.Location = New System.Drawing.Point(8, 248)
        Me._Punto_4.Name = "_Punto_4"
        Me._Punto_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Punto_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Punto_4.Size = New System.Drawing.Size(409, 49)
        Me._Punto_4.TabIndex = 25
        Me._Punto_4.TabStop = False
        '
        '_CmdCancella_4
        '
        Me._CmdCancella_4.BackColor = System.Drawing.SystemColors.Control
        Me._CmdCancella_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdCancella_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdCancella_4.Image = CType(resources.GetObject("_CmdCancella_4.Image"), System.Drawing.Image)
        Me.CmdCancella.SetIndex(Me._CmdCancella_4, CType(4, Short))
        Me._CmdCancella_4.Location = New System.Drawing.Point(376, 16)
        Me._CmdCancella_4.Name = "_CmdCancella_4"
        Me._CmdCancella_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdCancella_4.Size = New System.Drawing.Size(25, 25)
        Me._CmdCancella_4.TabIndex = 29
        Me._CmdCancella_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CmdCancella_4.UseVisualStyleBackColor = False
        '
        '_CmbPunto_4
        '
        Me._CmbPunto_4.BackColor = System.Drawing.SystemColors.Window
        Me._CmbPunto_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbPunto_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPunto.SetIndex(Me._CmbPunto_4, CType(4, Short))
        Me._CmbPunto_4.Location = New System.Drawing.Point(40, 16)
        Me._CmbPunto_4.Name = "_CmbPunto_4"
        Me._CmbPunto_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbPunto_4.Size = New System.Drawing.Size(41, 21)
        Me._CmbPunto_4.TabIndex = 27
        '
        '_TxtDistanza_4
        '
        Me._TxtDistanza_4.AcceptsReturn = True
        Me._TxtDistanza_4.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDistanza_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDistanza_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDistanza.SetIndex(Me._TxtDistanza_4, CType(4, Short))
        Me._TxtDistanza_4.Location = New System.Drawing.Point(96, 16)
        Me._TxtDistanza_4.MaxLength = 3
        Me._TxtDistanza_4.Name = "_TxtDistanza_4"
        Me._TxtDistanza_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDistanza_4.Size = New System.Drawing.Size(41, 19)
        Me._TxtDistanza_4.TabIndex = 26
        '
        '_ImgPunto_4
        '
        Me._ImgPunto_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_4.Image = CType(resources.GetObject("_ImgPunto_4.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_4, CType(4, Short))
        Me._ImgPunto_4.Location = New System.Drawing.Point(8, 16)
        Me._ImgPunto_4.Name = "_ImgPunto_4"
        Me._ImgPunto_4.Size = New System.Drawing.Size(21, 21)
        Me._ImgPunto_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgPunto_4.TabIndex = 30
        Me._ImgPunto_4.TabStop = False
        '
        '_ImgSpeciale_4
        '
        Me._ImgSpeciale_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgSpeciale.SetIndex(Me._ImgSpeciale_4, CType(4, Short))
        Me._ImgSpeciale_4.Location = New System.Drawing.Point(152, 16)
        Me._ImgSpeciale_4.Name = "_ImgSpeciale_4"
        Me._ImgSpeciale_4.Size = New System.Drawing.Size(216, 28)
        Me._ImgSpeciale_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgSpeciale_4.TabIndex = 31
        Me._ImgSpeciale_4.TabStop = False
        '
        '_LblNessun_4
        '
        Me._LblNessun_4.BackColor = System.Drawing.SystemColors.Control
        Me._LblNessun_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblNessun_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNessun.SetIndex(Me._LblNessun_4, CType(4, Short))
        Me._LblNessun_4.Location = New System.Drawing.Point(168, 24)
        Me._LblNessun_4.Name = "_LblNessun_4"
        Me._LblNessun_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblNessun_4.Size = New System.Drawing.Size(185, 17)
        Me._LblNessun_4.TabIndex = 28
        Me._LblNessun_4.Text = "Nessun immagine selezionata"
        Me._LblNessun_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Punto_3
        '
        Me._Punto_3.BackColor = System.Drawing.SystemColors.Control
        Me._Punto_3.Controls.Add(Me._CmdCancella_3)
        Me._Punto_3.Controls.Add(Me._CmbPunto_3)
        Me._Punto_3.Controls.Add(Me._TxtDistanza_3)
        Me._Punto_3.Controls.Add(Me._ImgPunto_3)
        Me._Punto_3.Controls.Add(Me._ImgSpeciale_3)
        Me._Punto_3.Controls.Add(Me._LblNessun_3)
        Me._Punto_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Punto.SetIndex(Me._Punto_3, CType(3, Short))
        Me._Punto_3.Location = New System.Drawing.Point(8, 192)
        Me._Punto_3.Name = "_Punto_3"
        Me._Punto_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Punto_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Punto_3.Size = New System.Drawing.Size(409, 49)
        Me._Punto_3.TabIndex = 20
        Me._Punto_3.TabStop = False
        '
        '_CmdCancella_3
        '
        Me._CmdCancella_3.BackColor = System.Drawing.SystemColors.Control
        Me._CmdCancella_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdCancella_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdCancella_3.Image = CType(resources.GetObject("_CmdCancella_3.Image"), System.Drawing.Image)
        Me.CmdCancella.SetIndex(Me._CmdCancella_3, CType(3, Short))
        Me._CmdCancella_3.Location = New System.Drawing.Point(376, 16)
        Me._CmdCancella_3.Name = "_CmdCancella_3"
        Me._CmdCancella_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdCancella_3.Size = New System.Drawing.Size(25, 25)
        Me._CmdCancella_3.TabIndex = 24
        Me._CmdCancella_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CmdCancella_3.UseVisualStyleBackColor = False
        '
        '_CmbPunto_3
        '
        Me._CmbPunto_3.BackColor = System.Drawing.SystemColors.Window
        Me._CmbPunto_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbPunto_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPunto.SetIndex(Me._CmbPunto_3, CType(3, Short))
        Me._CmbPunto_3.Location = New System.Drawing.Point(40, 16)
        Me._CmbPunto_3.Name = "_CmbPunto_3"
        Me._CmbPunto_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbPunto_3.Size = New System.Drawing.Size(41, 21)
        Me._CmbPunto_3.TabIndex = 22
        '
        '_TxtDistanza_3
        '
        Me._TxtDistanza_3.AcceptsReturn = True
        Me._TxtDistanza_3.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDistanza_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDistanza_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDistanza.SetIndex(Me._TxtDistanza_3, CType(3, Short))
        Me._TxtDistanza_3.Location = New System.Drawing.Point(96, 16)
        Me._TxtDistanza_3.MaxLength = 3
        Me._TxtDistanza_3.Name = "_TxtDistanza_3"
        Me._TxtDistanza_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDistanza_3.Size = New System.Drawing.Size(41, 19)
        Me._TxtDistanza_3.TabIndex = 21
        '
        '_ImgPunto_3
        '
        Me._ImgPunto_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_3.Image = CType(resources.GetObject("_ImgPunto_3.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_3, CType(3, Short))
        Me._ImgPunto_3.Location = New System.Drawing.Point(8, 16)
        Me._ImgPunto_3.Name = "_ImgPunto_3"
        Me._ImgPunto_3.Size = New System.Drawing.Size(21, 21)
        Me._ImgPunto_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgPunto_3.TabIndex = 25
        Me._ImgPunto_3.TabStop = False
        '
        '_ImgSpeciale_3
        '
        Me._ImgSpeciale_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgSpeciale.SetIndex(Me._ImgSpeciale_3, CType(3, Short))
        Me._ImgSpeciale_3.Location = New System.Drawing.Point(152, 16)
        Me._ImgSpeciale_3.Name = "_ImgSpeciale_3"
        Me._ImgSpeciale_3.Size = New System.Drawing.Size(216, 28)
        Me._ImgSpeciale_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgSpeciale_3.TabIndex = 26
        Me._ImgSpeciale_3.TabStop = False
        '
        '_LblNessun_3
        '
        Me._LblNessun_3.BackColor = System.Drawing.SystemColors.Control
        Me._LblNessun_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblNessun_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNessun.SetIndex(Me._LblNessun_3, CType(3, Short))
        Me._LblNessun_3.Location = New System.Drawing.Point(168, 24)
        Me._LblNessun_3.Name = "_LblNessun_3"
        Me._LblNessun_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblNessun_3.Size = New System.Drawing.Size(185, 17)
        Me._LblNessun_3.TabIndex = 23
        Me._LblNessun_3.Text = "Nessun immagine selezionata"
        Me._LblNessun_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Punto_2
        '
        Me._Punto_2.BackColor = System.Drawing.SystemColors.Control
        Me._Punto_2.Controls.Add(Me._CmdCancella_2)
        Me._Punto_2.Controls.Add(Me._CmbPunto_2)
        Me._Punto_2.Controls.Add(Me._TxtDistanza_2)
        Me._Punto_2.Controls.Add(Me._ImgPunto_2)
        Me._Punto_2.Controls.Add(Me._ImgSpeciale_2)
        Me._Punto_2.Controls.Add(Me._LblNessun_2)
        Me._Punto_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Punto.SetIndex(Me._Punto_2, CType(2, Short))
        Me._Punto_2.Location = New System.Drawing.Point(8, 136)
        Me._Punto_2.Name = "_Punto_2"
        Me._Punto_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Punto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Punto_2.Size = New System.Drawing.Size(409, 49)
        Me._Punto_2.TabIndex = 15
        Me._Punto_2.TabStop = False
        '
        '_CmdCancella_2
        '
        Me._CmdCancella_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdCancella_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdCancella_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdCancella_2.Image = CType(resources.GetObject("_CmdCancella_2.Image"), System.Drawing.Image)
        Me.CmdCancella.SetIndex(Me._CmdCancella_2, CType(2, Short))
        Me._CmdCancella_2.Location = New System.Drawing.Point(376, 16)
        Me._CmdCancella_2.Name = "_CmdCancella_2"
        Me._CmdCancella_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdCancella_2.Size = New System.Drawing.Size(25, 25)
        Me._CmdCancella_2.TabIndex = 19
        Me._CmdCancella_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CmdCancella_2.UseVisualStyleBackColor = False
        '
        '_CmbPunto_2
        '
        Me._CmbPunto_2.BackColor = System.Drawing.SystemColors.Window
        Me._CmbPunto_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbPunto_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPunto.SetIndex(Me._CmbPunto_2, CType(2, Short))
        Me._CmbPunto_2.Location = New System.Drawing.Point(40, 16)
        Me._CmbPunto_2.Name = "_CmbPunto_2"
        Me._CmbPunto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbPunto_2.Size = New System.Drawing.Size(41, 21)
        Me._CmbPunto_2.TabIndex = 17
        '
        '_TxtDistanza_2
        '
        Me._TxtDistanza_2.AcceptsReturn = True
        Me._TxtDistanza_2.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDistanza_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDistanza_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDistanza.SetIndex(Me._TxtDistanza_2, CType(2, Short))
        Me._TxtDistanza_2.Location = New System.Drawing.Point(96, 16)
        Me._TxtDistanza_2.MaxLength = 3
        Me._TxtDistanza_2.Name = "_TxtDistanza_2"
        Me._TxtDistanza_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDistanza_2.Size = New System.Drawing.Size(41, 19)
        Me._TxtDistanza_2.TabIndex = 16
        '
        '_ImgPunto_2
        '
        Me._ImgPunto_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_2.Image = CType(resources.GetObject("_ImgPunto_2.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_2, CType(2, Short))
        Me._ImgPunto_2.Location = New System.Drawing.Point(8, 16)
        Me._ImgPunto_2.Name = "_ImgPunto_2"
        Me._ImgPunto_2.Size = New System.Drawing.Size(21, 21)
        Me._ImgPunto_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgPunto_2.TabIndex = 20
        Me._ImgPunto_2.TabStop = False
        '
        '_ImgSpeciale_2
        '
        Me._ImgSpeciale_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgSpeciale.SetIndex(Me._ImgSpeciale_2, CType(2, Short))
        Me._ImgSpeciale_2.Location = New System.Drawing.Point(152, 16)
        Me._ImgSpeciale_2.Name = "_ImgSpeciale_2"
        Me._ImgSpeciale_2.Size = New System.Drawing.Size(216, 28)
        Me._ImgSpeciale_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgSpeciale_2.TabIndex = 21
        Me._ImgSpeciale_2.TabStop = False
        '
        '_LblNessun_2
        '
        Me._LblNessun_2.BackColor = System.Drawing.SystemColors.Control
        Me._LblNessun_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblNessun_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNessun.SetIndex(Me._LblNessun_2, CType(2, Short))
        Me._LblNessun_2.Location = New System.Drawing.Point(168, 24)
        Me._LblNessun_2.Name = "_LblNessun_2"
        Me._LblNessun_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblNessun_2.Size = New System.Drawing.Size(185, 17)
        Me._LblNessun_2.TabIndex = 18
        Me._LblNessun_2.Text = "Nessun immagine selezionata"
        Me._LblNessun_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Punto_1
        '
        Me._Punto_1.BackColor = System.Drawing.SystemColors.Control
        Me._Punto_1.Controls.Add(Me._CmdCancella_1)
        Me._Punto_1.Controls.Add(Me._CmbPunto_1)
        Me._Punto_1.Controls.Add(Me._TxtDistanza_1)
        Me._Punto_1.Controls.Add(Me._ImgPunto_1)
        Me._Punto_1.Controls.Add(Me._ImgSpeciale_1)
        Me._Punto_1.Controls.Add(Me._LblNessun_1)
        Me._Punto_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Punto.SetIndex(Me._Punto_1, CType(1, Short))
        Me._Punto_1.Location = New System.Drawing.Point(8, 80)
        Me._Punto_1.Name = "_Punto_1"
        Me._Punto_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Punto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Punto_1.Size = New System.Drawing.Size(409, 49)
        Me._Punto_1.TabIndex = 10
        Me._Punto_1.TabStop = False
        '
        '_CmdCancella_1
        '
        Me._CmdCancella_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdCancella_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdCancella_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdCancella_1.Image = CType(resources.GetObject("_CmdCancella_1.Image"), System.Drawing.Image)
        Me.CmdCancella.SetIndex(Me._CmdCancella_1, CType(1, Short))
        Me._CmdCancella_1.Location = New System.Drawing.Point(376, 16)
        Me._CmdCancella_1.Name = "_CmdCancella_1"
        Me._CmdCancella_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdCancella_1.Size = New System.Drawing.Size(25, 25)
        Me._CmdCancella_1.TabIndex = 14
        Me._CmdCancella_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CmdCancella_1.UseVisualStyleBackColor = False
        '
        '_CmbPunto_1
        '
        Me._CmbPunto_1.BackColor = System.Drawing.SystemColors.Window
        Me._CmbPunto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbPunto_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPunto.SetIndex(Me._CmbPunto_1, CType(1, Short))
        Me._CmbPunto_1.Location = New System.Drawing.Point(40, 16)
        Me._CmbPunto_1.Name = "_CmbPunto_1"
        Me._CmbPunto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbPunto_1.Size = New System.Drawing.Size(41, 21)
        Me._CmbPunto_1.TabIndex = 12
        '
        '_TxtDistanza_1
        '
        Me._TxtDistanza_1.AcceptsReturn = True
        Me._TxtDistanza_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDistanza_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDistanza_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDistanza.SetIndex(Me._TxtDistanza_1, CType(1, Short))
        Me._TxtDistanza_1.Location = New System.Drawing.Point(96, 16)
        Me._TxtDistanza_1.MaxLength = 3
        Me._TxtDistanza_1.Name = "_TxtDistanza_1"
        Me._TxtDistanza_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDistanza_1.Size = New System.Drawing.Size(41, 19)
        Me._TxtDistanza_1.TabIndex = 11
        '
        '_ImgPunto_1
        '
        Me._ImgPunto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_1.Image = CType(resources.GetObject("_ImgPunto_1.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_1, CType(1, Short))
        Me._ImgPunto_1.Location = New System.Drawing.Point(8, 16)
        Me._ImgPunto_1.Name = "_ImgPunto_1"
        Me._ImgPunto_1.Size = New System.Drawing.Size(21, 21)
        Me._ImgPunto_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgPunto_1.TabIndex = 15
        Me._ImgPunto_1.TabStop = False
        '
        '_ImgSpeciale_1
        '
        Me._ImgSpeciale_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgSpeciale.SetIndex(Me._ImgSpeciale_1, CType(1, Short))
        Me._ImgSpeciale_1.Location = New System.Drawing.Point(152, 16)
        Me._ImgSpeciale_1.Name = "_ImgSpeciale_1"
        Me._ImgSpeciale_1.Size = New System.Drawing.Size(216, 28)
        Me._ImgSpeciale_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgSpeciale_1.TabIndex = 16
        Me._ImgSpeciale_1.TabStop = False
        '
        '_LblNessun_1
        '
        Me._LblNessun_1.BackColor = System.Drawing.SystemColors.Control
        Me._LblNessun_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblNessun_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNessun.SetIndex(Me._LblNessun_1, CType(1, Short))
        Me._LblNessun_1.Location = New System.Drawing.Point(168, 24)
        Me._LblNessun_1.Name = "_LblNessun_1"
        Me._LblNessun_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblNessun_1.Size = New System.Drawing.Size(185, 17)
        Me._LblNessun_1.TabIndex = 13
        Me._LblNessun_1.Text = "Nessun immagine selezionata"
        Me._LblNessun_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Punto_0
        '
        Me._Punto_0.BackColor = System.Drawing.SystemColors.Control
        Me._Punto_0.Controls.Add(Me._CmdCancella_0)
        Me._Punto_0.Controls.Add(Me._CmbPunto_0)
        Me._Punto_0.Controls.Add(Me._TxtDistanza_0)
        Me._Punto_0.Controls.Add(Me._ImgPunto_0)
        Me._Punto_0.Controls.Add(Me._ImgSpeciale_0)
        Me._Punto_0.Controls.Add(Me._LblNessun_0)
        Me._Punto_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Punto.SetIndex(Me._Punto_0, CType(0, Short))
        Me._Punto_0.Location = New System.Drawing.Point(8, 24)
        Me._Punto_0.Name = "_Punto_0"
        Me._Punto_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Punto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Punto_0.Size = New System.Drawing.Size(409, 49)
        Me._Punto_0.TabIndex = 5
        Me._Punto_0.TabStop = False
        '
        '_CmdCancella_0
        '
        Me._CmdCancella_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdCancella_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdCancella_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdCancella_0.Image = CType(resources.GetObject("_CmdCancella_0.Image"), System.Drawing.Image)
        Me.CmdCancella.SetIndex(Me._CmdCancella_0, CType(0, Short))
        Me._CmdCancella_0.Location = New System.Drawing.Point(376, 16)
        Me._CmdCancella_0.Name = "_CmdCancella_0"
        Me._CmdCancella_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdCancella_0.Size = New System.Drawing.Size(25, 25)
        Me._CmdCancella_0.TabIndex = 9
        Me._CmdCancella_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._CmdCancella_0.UseVisualStyleBackColor = False
        '
        '_CmbPunto_0
        '
        Me._CmbPunto_0.BackColor = System.Drawing.SystemColors.Window
        Me._CmbPunto_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmbPunto_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPunto.SetIndex(Me._CmbPunto_0, CType(0, Short))
        Me._CmbPunto_0.Location = New System.Drawing.Point(40, 16)
        Me._CmbPunto_0.Name = "_CmbPunto_0"
        Me._CmbPunto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmbPunto_0.Size = New System.Drawing.Size(41, 21)
        Me._CmbPunto_0.TabIndex = 7
        '
        '_TxtDistanza_0
        '
        Me._TxtDistanza_0.AcceptsReturn = True
        Me._TxtDistanza_0.BackColor = System.Drawing.SystemColors.Window
        Me._TxtDistanza_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtDistanza_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDistanza.SetIndex(Me._TxtDistanza_0, CType(0, Short))
        Me._TxtDistanza_0.Location = New System.Drawing.Point(96, 16)
        Me._TxtDistanza_0.MaxLength = 3
        Me._TxtDistanza_0.Name = "_TxtDistanza_0"
        Me._TxtDistanza_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtDistanza_0.Size = New System.Drawing.Size(41, 19)
        Me._TxtDistanza_0.TabIndex = 6
        '
        '_ImgPunto_0
        '
        Me._ImgPunto_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_0.Image = CType(resources.GetObject("_ImgPunto_0.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_0, CType(0, Short))
        Me._ImgPunto_0.Location = New System.Drawing.Point(8, 16)
        Me._ImgPunto_0.Name = "_ImgPunto_0"
        Me._ImgPunto_0.Size = New System.Drawing.Size(21, 21)
        Me._ImgPunto_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgPunto_0.TabIndex = 10
        Me._ImgPunto_0.TabStop = False
        '
        '_ImgSpeciale_0
        '
        Me._ImgSpeciale_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgSpeciale.SetIndex(Me._ImgSpeciale_0, CType(0, Short))
        Me._ImgSpeciale_0.Location = New System.Drawing.Point(152, 16)
        Me._ImgSpeciale_0.Name = "_ImgSpeciale_0"
        Me._ImgSpeciale_0.Size = New System.Drawing.Size(216, 28)
        Me._ImgSpeciale_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgSpeciale_0.TabIndex = 11
        Me._ImgSpeciale_0.TabStop = False
        '
        '_LblNessun_0
        '
        Me._LblNessun_0.BackColor = System.Drawing.SystemColors.Control
        Me._LblNessun_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblNessun_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNessun.SetIndex(Me._LblNessun_0, CType(0, Short))
        Me._LblNessun_0.Location = New System.Drawing.Point(168, 24)
        Me._LblNessun_0.Name = "_LblNessun_0"
        Me._LblNessun_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblNessun_0.Size = New System.Drawing.Size(185, 17)
        Me._LblNessun_0.TabIndex = 8
        Me._LblNessun_0.Text = "Nessun immagine selezionata"
        Me._LblNessun_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(328, 304)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnulla.Size = New System.Drawing.Size(81, 25)
        Me.CmdAnnulla.TabIndex = 1
        Me.CmdAnnulla.Text = "&Annulla"
        Me.CmdAnnulla.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(232, 304)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(81, 25)
        Me.CmdOk.TabIndex = 0
        Me.CmdOk.Text = "&Ok"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(168, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Immagine"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(96, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Distanza"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Punto"
        '
        'FrmSpeciali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(425, 334)
        Me.Controls.Add(Me._Punto_4)
        Me.Controls.Add(Me._Punto_3)
        Me.Controls.Add(Me._Punto_2)
        Me.Controls.Add(Me._Punto_1)
        Me.Controls.Add(Me._Punto_0)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSpeciali"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Istruzioni Speciali"
        Me._Punto_4.ResumeLayout(False)
        CType(Me._ImgPunto_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgSpeciale_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Punto_3.ResumeLayout(False)
        CType(Me._ImgPunto_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgSpeciale_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Punto_2.ResumeLayout(False)
        CType(Me._ImgPunto_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgSpeciale_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Punto_1.ResumeLayout(False)
        CType(Me._ImgPunto_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgSpeciale_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Punto_0.ResumeLayout(False)
        CType(Me._ImgPunto_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgSpeciale_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmbPunto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CmdCancella, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPunto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgSpeciale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblNessun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Punto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDistanza, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
