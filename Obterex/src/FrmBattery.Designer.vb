<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBattery
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBattery))
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.colErrore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.img4 = New System.Windows.Forms.PictureBox()
        Me.img3 = New System.Windows.Forms.PictureBox()
        Me.img2 = New System.Windows.Forms.PictureBox()
        Me.img1 = New System.Windows.Forms.PictureBox()
        Me.img0 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.CmdCerca = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.img4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Griglia
        '
        Me.Griglia.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Griglia.AllowDrop = True
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Griglia.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colErrore})
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.Location = New System.Drawing.Point(3, 4)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.Size = New System.Drawing.Size(653, 399)
        Me.Griglia.TabIndex = 14
        '
        'colErrore
        '
        Me.colErrore.HeaderText = ""
        Me.colErrore.Name = "colErrore"
        Me.colErrore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colErrore.Visible = False
        Me.colErrore.Width = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "<= 2,44V"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(140, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "<= 2.72V"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(313, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "<= 2.89V"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.img4)
        Me.GroupBox1.Controls.Add(Me.img3)
        Me.GroupBox1.Controls.Add(Me.img2)
        Me.GroupBox1.Controls.Add(Me.img1)
        Me.GroupBox1.Controls.Add(Me.img0)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 409)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(521, 47)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(399, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "> 2.89V"
        '
        'img4
        '
        Me.img4.Location = New System.Drawing.Point(359, 11)
        Me.img4.Name = "img4"
        Me.img4.Size = New System.Drawing.Size(36, 26)
        Me.img4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img4.TabIndex = 28
        Me.img4.TabStop = False
        '
        'img3
        '
        Me.img3.Location = New System.Drawing.Point(275, 11)
        Me.img3.Name = "img3"
        Me.img3.Size = New System.Drawing.Size(36, 26)
        Me.img3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img3.TabIndex = 27
        Me.img3.TabStop = False
        '
        'img2
        '
        Me.img2.Location = New System.Drawing.Point(193, 11)
        Me.img2.Name = "img2"
        Me.img2.Size = New System.Drawing.Size(36, 26)
        Me.img2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img2.TabIndex = 26
        Me.img2.TabStop = False
        '
        'img1
        '
        Me.img1.Location = New System.Drawing.Point(101, 11)
        Me.img1.Name = "img1"
        Me.img1.Size = New System.Drawing.Size(36, 26)
        Me.img1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img1.TabIndex = 25
        Me.img1.TabStop = False
        '
        'img0
        '
        Me.img0.Location = New System.Drawing.Point(9, 11)
        Me.img0.Name = "img0"
        Me.img0.Size = New System.Drawing.Size(36, 26)
        Me.img0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.img0.TabIndex = 24
        Me.img0.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(229, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "<= 2.80V"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.Location = New System.Drawing.Point(568, 409)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefresh.Size = New System.Drawing.Size(41, 37)
        Me.cmdRefresh.TabIndex = 16
        Me.cmdRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefresh.UseVisualStyleBackColor = False
        '
        'CmdCerca
        '
        Me.CmdCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdCerca.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCerca.Image = CType(resources.GetObject("CmdCerca.Image"), System.Drawing.Image)
        Me.CmdCerca.Location = New System.Drawing.Point(615, 409)
        Me.CmdCerca.Name = "CmdCerca"
        Me.CmdCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCerca.Size = New System.Drawing.Size(41, 37)
        Me.CmdCerca.TabIndex = 15
        Me.CmdCerca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCerca.UseVisualStyleBackColor = False
        '
        'FrmBattery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 460)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.CmdCerca)
        Me.Controls.Add(Me.Griglia)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmBattery"
        Me.Text = "Batterie SIAC"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.img4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Public WithEvents CmdCerca As System.Windows.Forms.Button
    Public WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents colErrore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents img4 As System.Windows.Forms.PictureBox
    Friend WithEvents img3 As System.Windows.Forms.PictureBox
    Friend WithEvents img2 As System.Windows.Forms.PictureBox
    Friend WithEvents img1 As System.Windows.Forms.PictureBox
    Friend WithEvents img0 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
