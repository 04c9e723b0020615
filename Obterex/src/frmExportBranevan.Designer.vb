<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportBranevan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExportBranevan))
        Me.cmdRelay = New System.Windows.Forms.Button()
        Me.txtRelay = New System.Windows.Forms.TextBox()
        Me.chkRelay = New System.Windows.Forms.CheckBox()
        Me.cmdSingle = New System.Windows.Forms.Button()
        Me.txtSingle = New System.Windows.Forms.TextBox()
        Me.chkSingle = New System.Windows.Forms.CheckBox()
        Me.txtLog = New System.Windows.Forms.RichTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdRelay
        '
        Me.cmdRelay.Location = New System.Drawing.Point(385, 76)
        Me.cmdRelay.Name = "cmdRelay"
        Me.cmdRelay.Size = New System.Drawing.Size(27, 23)
        Me.cmdRelay.TabIndex = 44
        Me.cmdRelay.Text = "..."
        Me.cmdRelay.UseVisualStyleBackColor = True
        '
        'txtRelay
        '
        Me.txtRelay.Location = New System.Drawing.Point(66, 78)
        Me.txtRelay.Name = "txtRelay"
        Me.txtRelay.Size = New System.Drawing.Size(313, 20)
        Me.txtRelay.TabIndex = 42
        '
        'chkRelay
        '
        Me.chkRelay.AutoSize = True
        Me.chkRelay.Location = New System.Drawing.Point(5, 78)
        Me.chkRelay.Name = "chkRelay"
        Me.chkRelay.Size = New System.Drawing.Size(53, 17)
        Me.chkRelay.TabIndex = 40
        Me.chkRelay.Text = "Relay"
        Me.chkRelay.UseVisualStyleBackColor = True
        '
        'cmdSingle
        '
        Me.cmdSingle.Location = New System.Drawing.Point(385, 50)
        Me.cmdSingle.Name = "cmdSingle"
        Me.cmdSingle.Size = New System.Drawing.Size(27, 23)
        Me.cmdSingle.TabIndex = 34
        Me.cmdSingle.Text = "..."
        Me.cmdSingle.UseVisualStyleBackColor = True
        '
        'txtSingle
        '
        Me.txtSingle.Location = New System.Drawing.Point(66, 52)
        Me.txtSingle.Name = "txtSingle"
        Me.txtSingle.Size = New System.Drawing.Size(313, 20)
        Me.txtSingle.TabIndex = 32
        '
        'chkSingle
        '
        Me.chkSingle.AutoSize = True
        Me.chkSingle.Location = New System.Drawing.Point(5, 52)
        Me.chkSingle.Name = "chkSingle"
        Me.chkSingle.Size = New System.Drawing.Size(55, 17)
        Me.chkSingle.TabIndex = 30
        Me.chkSingle.Text = "Single"
        Me.chkSingle.UseVisualStyleBackColor = True
        '
        'txtLog
        '
        Me.txtLog.Location = New System.Drawing.Point(6, 105)
        Me.txtLog.Name = "txtLog"
        Me.txtLog.Size = New System.Drawing.Size(407, 211)
        Me.txtLog.TabIndex = 50
        Me.txtLog.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Branevan
        Me.PictureBox1.Location = New System.Drawing.Point(99, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(154, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 115
        Me.PictureBox1.TabStop = False
        '
        'cmdExport
        '
        Me.cmdExport.Image = My.Resources.Resources.Downloads_folder
        Me.cmdExport.Location = New System.Drawing.Point(299, 9)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(37, 34)
        Me.cmdExport.TabIndex = 1
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.Enabled = False
        Me.cmdStop.Image = My.Resources.Resources._Stop
        Me.cmdStop.Location = New System.Drawing.Point(342, 9)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(37, 34)
        Me.cmdStop.TabIndex = 2
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Image = My.Resources.Resources.Play
        Me.cmdStart.Location = New System.Drawing.Point(385, 9)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(37, 34)
        Me.cmdStart.TabIndex = 3
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'frmExportBranevan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 327)
        Me.Controls.Add(Me.cmdRelay)
        Me.Controls.Add(Me.txtRelay)
        Me.Controls.Add(Me.chkRelay)
        Me.Controls.Add(Me.cmdSingle)
        Me.Controls.Add(Me.txtSingle)
        Me.Controls.Add(Me.chkSingle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtLog)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportBranevan"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdRelay As System.Windows.Forms.Button
    Friend WithEvents txtRelay As System.Windows.Forms.TextBox
    Friend WithEvents chkRelay As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSingle As System.Windows.Forms.Button
    Friend WithEvents txtSingle As System.Windows.Forms.TextBox
    Friend WithEvents chkSingle As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtLog As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
End Class
