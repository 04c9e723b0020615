<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArrivo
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
	Public WithEvents _ImgArrivo_4 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgArrivo_3 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgArrivo_2 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgArrivo_1 As System.Windows.Forms.PictureBox
	Public WithEvents _ImgArrivo_0 As System.Windows.Forms.PictureBox
	Public WithEvents ImgArrivo As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmArrivo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._ImgArrivo_4 = New System.Windows.Forms.PictureBox()
        Me._ImgArrivo_3 = New System.Windows.Forms.PictureBox()
        Me._ImgArrivo_2 = New System.Windows.Forms.PictureBox()
        Me._ImgArrivo_1 = New System.Windows.Forms.PictureBox()
        Me._ImgArrivo_0 = New System.Windows.Forms.PictureBox()
        Me.ImgArrivo = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.opt1 = New System.Windows.Forms.RadioButton()
        Me.opt2 = New System.Windows.Forms.RadioButton()
        Me.opt3 = New System.Windows.Forms.RadioButton()
        Me.opt4 = New System.Windows.Forms.RadioButton()
        Me.opt5 = New System.Windows.Forms.RadioButton()
        Me.TxtDistanza = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me._ImgArrivo_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgArrivo_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgArrivo_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgArrivo_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgArrivo_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgArrivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_ImgArrivo_4
        '
        Me._ImgArrivo_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgArrivo_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgArrivo_4.Image = CType(resources.GetObject("_ImgArrivo_4.Image"), System.Drawing.Image)
        Me.ImgArrivo.SetIndex(Me._ImgArrivo_4, CType(4, Short))
        Me._ImgArrivo_4.Location = New System.Drawing.Point(30, 159)
        Me._ImgArrivo_4.Name = "_ImgArrivo_4"
        Me._ImgArrivo_4.Size = New System.Drawing.Size(216, 28)
        Me._ImgArrivo_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgArrivo_4.TabIndex = 0
        Me._ImgArrivo_4.TabStop = False
        '
        '_ImgArrivo_3
        '
        Me._ImgArrivo_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgArrivo_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgArrivo_3.Image = CType(resources.GetObject("_ImgArrivo_3.Image"), System.Drawing.Image)
        Me.ImgArrivo.SetIndex(Me._ImgArrivo_3, CType(3, Short))
        Me._ImgArrivo_3.Location = New System.Drawing.Point(30, 127)
        Me._ImgArrivo_3.Name = "_ImgArrivo_3"
        Me._ImgArrivo_3.Size = New System.Drawing.Size(216, 28)
        Me._ImgArrivo_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgArrivo_3.TabIndex = 1
        Me._ImgArrivo_3.TabStop = False
        '
        '_ImgArrivo_2
        '
        Me._ImgArrivo_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgArrivo_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgArrivo_2.Image = CType(resources.GetObject("_ImgArrivo_2.Image"), System.Drawing.Image)
        Me.ImgArrivo.SetIndex(Me._ImgArrivo_2, CType(2, Short))
        Me._ImgArrivo_2.Location = New System.Drawing.Point(30, 95)
        Me._ImgArrivo_2.Name = "_ImgArrivo_2"
        Me._ImgArrivo_2.Size = New System.Drawing.Size(216, 28)
        Me._ImgArrivo_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgArrivo_2.TabIndex = 2
        Me._ImgArrivo_2.TabStop = False
        '
        '_ImgArrivo_1
        '
        Me._ImgArrivo_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgArrivo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgArrivo_1.Image = CType(resources.GetObject("_ImgArrivo_1.Image"), System.Drawing.Image)
        Me.ImgArrivo.SetIndex(Me._ImgArrivo_1, CType(1, Short))
        Me._ImgArrivo_1.Location = New System.Drawing.Point(30, 63)
        Me._ImgArrivo_1.Name = "_ImgArrivo_1"
        Me._ImgArrivo_1.Size = New System.Drawing.Size(216, 28)
        Me._ImgArrivo_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgArrivo_1.TabIndex = 3
        Me._ImgArrivo_1.TabStop = False
        '
        '_ImgArrivo_0
        '
        Me._ImgArrivo_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._ImgArrivo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgArrivo_0.Image = CType(resources.GetObject("_ImgArrivo_0.Image"), System.Drawing.Image)
        Me.ImgArrivo.SetIndex(Me._ImgArrivo_0, CType(0, Short))
        Me._ImgArrivo_0.Location = New System.Drawing.Point(30, 31)
        Me._ImgArrivo_0.Name = "_ImgArrivo_0"
        Me._ImgArrivo_0.Size = New System.Drawing.Size(216, 28)
        Me._ImgArrivo_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgArrivo_0.TabIndex = 4
        Me._ImgArrivo_0.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(21, 223)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 40
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(147, 223)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Annulla"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Checked = True
        Me.opt1.Location = New System.Drawing.Point(9, 41)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(14, 13)
        Me.opt1.TabIndex = 20
        Me.opt1.TabStop = True
        Me.opt1.UseVisualStyleBackColor = True
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.Location = New System.Drawing.Point(9, 71)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(14, 13)
        Me.opt2.TabIndex = 21
        Me.opt2.UseVisualStyleBackColor = True
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.Location = New System.Drawing.Point(9, 103)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(14, 13)
        Me.opt3.TabIndex = 22
        Me.opt3.UseVisualStyleBackColor = True
        '
        'opt4
        '
        Me.opt4.AutoSize = True
        Me.opt4.Location = New System.Drawing.Point(9, 133)
        Me.opt4.Name = "opt4"
        Me.opt4.Size = New System.Drawing.Size(14, 13)
        Me.opt4.TabIndex = 23
        Me.opt4.UseVisualStyleBackColor = True
        '
        'opt5
        '
        Me.opt5.AutoSize = True
        Me.opt5.Location = New System.Drawing.Point(9, 165)
        Me.opt5.Name = "opt5"
        Me.opt5.Size = New System.Drawing.Size(14, 13)
        Me.opt5.TabIndex = 24
        Me.opt5.UseVisualStyleBackColor = True
        '
        'TxtDistanza
        '
        Me.TxtDistanza.AcceptsReturn = True
        Me.TxtDistanza.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDistanza.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDistanza.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDistanza.Location = New System.Drawing.Point(189, 197)
        Me.TxtDistanza.MaxLength = 3
        Me.TxtDistanza.Name = "TxtDistanza"
        Me.TxtDistanza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDistanza.Size = New System.Drawing.Size(57, 20)
        Me.TxtDistanza.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(237, 20)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Distanza Ultimo Punto - Arrivo"
        '
        'txtNome
        '
        Me.txtNome.AcceptsReturn = True
        Me.txtNome.BackColor = System.Drawing.SystemColors.Window
        Me.txtNome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNome.Location = New System.Drawing.Point(78, 5)
        Me.txtNome.MaxLength = 0
        Me.txtNome.Name = "txtNome"
        Me.txtNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNome.Size = New System.Drawing.Size(61, 20)
        Me.txtNome.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(31, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 17)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Nome"
        '
        'FrmArrivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(258, 258)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtDistanza)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.opt5)
        Me.Controls.Add(Me.opt4)
        Me.Controls.Add(Me.opt3)
        Me.Controls.Add(Me.opt2)
        Me.Controls.Add(Me.opt1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me._ImgArrivo_4)
        Me.Controls.Add(Me._ImgArrivo_3)
        Me.Controls.Add(Me._ImgArrivo_2)
        Me.Controls.Add(Me._ImgArrivo_1)
        Me.Controls.Add(Me._ImgArrivo_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmArrivo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ultimo Punto -----> Arrivo"
        CType(Me._ImgArrivo_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgArrivo_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgArrivo_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgArrivo_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgArrivo_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgArrivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt5 As System.Windows.Forms.RadioButton
    Public WithEvents TxtDistanza As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtNome As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
End Class
