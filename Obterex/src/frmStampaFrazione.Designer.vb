<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaFrazione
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaFrazione))
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.chkStampaCheck = New System.Windows.Forms.CheckBox()
        Me.optTutte = New System.Windows.Forms.RadioButton()
        Me.optCategoria = New System.Windows.Forms.RadioButton()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.opt01 = New System.Windows.Forms.RadioButton()
        Me.opt02 = New System.Windows.Forms.RadioButton()
        Me.opt03 = New System.Windows.Forms.RadioButton()
        Me.opt04 = New System.Windows.Forms.RadioButton()
        Me.opt05 = New System.Windows.Forms.RadioButton()
        Me.opt06 = New System.Windows.Forms.RadioButton()
        Me.opt07 = New System.Windows.Forms.RadioButton()
        Me.opt08 = New System.Windows.Forms.RadioButton()
        Me.opt09 = New System.Windows.Forms.RadioButton()
        Me.opt10 = New System.Windows.Forms.RadioButton()
        Me.optTutteFrazioni = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(341, 142)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 23
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(260, 142)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 22
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'chkStampaCheck
        '
        Me.chkStampaCheck.AutoSize = True
        Me.chkStampaCheck.Checked = True
        Me.chkStampaCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStampaCheck.Location = New System.Drawing.Point(31, 142)
        Me.chkStampaCheck.Name = "chkStampaCheck"
        Me.chkStampaCheck.Size = New System.Drawing.Size(128, 17)
        Me.chkStampaCheck.TabIndex = 26
        Me.chkStampaCheck.Text = "Stampa spazio check"
        Me.chkStampaCheck.UseVisualStyleBackColor = True
        Me.chkStampaCheck.Visible = False
        '
        'optTutte
        '
        Me.optTutte.AutoSize = True
        Me.optTutte.Checked = True
        Me.optTutte.Location = New System.Drawing.Point(20, 19)
        Me.optTutte.Name = "optTutte"
        Me.optTutte.Size = New System.Drawing.Size(61, 17)
        Me.optTutte.TabIndex = 0
        Me.optTutte.TabStop = True
        Me.optTutte.Text = "TUTTE"
        Me.optTutte.UseVisualStyleBackColor = True
        '
        'optCategoria
        '
        Me.optCategoria.AutoSize = True
        Me.optCategoria.Location = New System.Drawing.Point(111, 19)
        Me.optCategoria.Name = "optCategoria"
        Me.optCategoria.Size = New System.Drawing.Size(73, 17)
        Me.optCategoria.TabIndex = 1
        Me.optCategoria.Text = "Categoria:"
        Me.optCategoria.UseVisualStyleBackColor = True
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(190, 19)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(199, 21)
        Me.cmbCategoria.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbCategoria)
        Me.GroupBox1.Controls.Add(Me.optCategoria)
        Me.GroupBox1.Controls.Add(Me.optTutte)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(395, 49)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Categoria"
        '
        'opt01
        '
        Me.opt01.AutoSize = True
        Me.opt01.Location = New System.Drawing.Point(111, 19)
        Me.opt01.Name = "opt01"
        Me.opt01.Size = New System.Drawing.Size(31, 17)
        Me.opt01.TabIndex = 22
        Me.opt01.Text = "1"
        Me.opt01.UseVisualStyleBackColor = True
        '
        'opt02
        '
        Me.opt02.AutoSize = True
        Me.opt02.Location = New System.Drawing.Point(148, 19)
        Me.opt02.Name = "opt02"
        Me.opt02.Size = New System.Drawing.Size(31, 17)
        Me.opt02.TabIndex = 23
        Me.opt02.Text = "2"
        Me.opt02.UseVisualStyleBackColor = True
        '
        'opt03
        '
        Me.opt03.AutoSize = True
        Me.opt03.Location = New System.Drawing.Point(185, 19)
        Me.opt03.Name = "opt03"
        Me.opt03.Size = New System.Drawing.Size(31, 17)
        Me.opt03.TabIndex = 24
        Me.opt03.Text = "3"
        Me.opt03.UseVisualStyleBackColor = True
        '
        'opt04
        '
        Me.opt04.AutoSize = True
        Me.opt04.Location = New System.Drawing.Point(222, 19)
        Me.opt04.Name = "opt04"
        Me.opt04.Size = New System.Drawing.Size(31, 17)
        Me.opt04.TabIndex = 25
        Me.opt04.Text = "4"
        Me.opt04.UseVisualStyleBackColor = True
        '
        'opt05
        '
        Me.opt05.AutoSize = True
        Me.opt05.Location = New System.Drawing.Point(259, 19)
        Me.opt05.Name = "opt05"
        Me.opt05.Size = New System.Drawing.Size(31, 17)
        Me.opt05.TabIndex = 26
        Me.opt05.Text = "5"
        Me.opt05.UseVisualStyleBackColor = True
        '
        'opt06
        '
        Me.opt06.AutoSize = True
        Me.opt06.Location = New System.Drawing.Point(296, 19)
        Me.opt06.Name = "opt06"
        Me.opt06.Size = New System.Drawing.Size(31, 17)
        Me.opt06.TabIndex = 27
        Me.opt06.Text = "6"
        Me.opt06.UseVisualStyleBackColor = True
        '
        'opt07
        '
        Me.opt07.AutoSize = True
        Me.opt07.Location = New System.Drawing.Point(333, 19)
        Me.opt07.Name = "opt07"
        Me.opt07.Size = New System.Drawing.Size(31, 17)
        Me.opt07.TabIndex = 28
        Me.opt07.Text = "7"
        Me.opt07.UseVisualStyleBackColor = True
        '
        'opt08
        '
        Me.opt08.AutoSize = True
        Me.opt08.Location = New System.Drawing.Point(111, 42)
        Me.opt08.Name = "opt08"
        Me.opt08.Size = New System.Drawing.Size(31, 17)
        Me.opt08.TabIndex = 29
        Me.opt08.Text = "8"
        Me.opt08.UseVisualStyleBackColor = True
        '
        'opt09
        '
        Me.opt09.AutoSize = True
        Me.opt09.Location = New System.Drawing.Point(148, 42)
        Me.opt09.Name = "opt09"
        Me.opt09.Size = New System.Drawing.Size(31, 17)
        Me.opt09.TabIndex = 30
        Me.opt09.Text = "9"
        Me.opt09.UseVisualStyleBackColor = True
        '
        'opt10
        '
        Me.opt10.AutoSize = True
        Me.opt10.Location = New System.Drawing.Point(185, 42)
        Me.opt10.Name = "opt10"
        Me.opt10.Size = New System.Drawing.Size(37, 17)
        Me.opt10.TabIndex = 31
        Me.opt10.Text = "10"
        Me.opt10.UseVisualStyleBackColor = True
        '
        'optTutteFrazioni
        '
        Me.optTutteFrazioni.AutoSize = True
        Me.optTutteFrazioni.Checked = True
        Me.optTutteFrazioni.Location = New System.Drawing.Point(20, 19)
        Me.optTutteFrazioni.Name = "optTutteFrazioni"
        Me.optTutteFrazioni.Size = New System.Drawing.Size(61, 17)
        Me.optTutteFrazioni.TabIndex = 32
        Me.optTutteFrazioni.TabStop = True
        Me.optTutteFrazioni.Text = "TUTTE"
        Me.optTutteFrazioni.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optTutteFrazioni)
        Me.GroupBox2.Controls.Add(Me.opt10)
        Me.GroupBox2.Controls.Add(Me.opt09)
        Me.GroupBox2.Controls.Add(Me.opt08)
        Me.GroupBox2.Controls.Add(Me.opt07)
        Me.GroupBox2.Controls.Add(Me.opt06)
        Me.GroupBox2.Controls.Add(Me.opt05)
        Me.GroupBox2.Controls.Add(Me.opt04)
        Me.GroupBox2.Controls.Add(Me.opt03)
        Me.GroupBox2.Controls.Add(Me.opt02)
        Me.GroupBox2.Controls.Add(Me.opt01)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(395, 68)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Frazione"
        '
        'frmStampaFrazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 174)
        Me.Controls.Add(Me.chkStampaCheck)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaFrazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Frazione"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents chkStampaCheck As System.Windows.Forms.CheckBox
    Friend WithEvents optTutte As System.Windows.Forms.RadioButton
    Friend WithEvents optCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents opt01 As System.Windows.Forms.RadioButton
    Friend WithEvents opt02 As System.Windows.Forms.RadioButton
    Friend WithEvents opt03 As System.Windows.Forms.RadioButton
    Friend WithEvents opt04 As System.Windows.Forms.RadioButton
    Friend WithEvents opt05 As System.Windows.Forms.RadioButton
    Friend WithEvents opt06 As System.Windows.Forms.RadioButton
    Friend WithEvents opt07 As System.Windows.Forms.RadioButton
    Friend WithEvents opt08 As System.Windows.Forms.RadioButton
    Friend WithEvents opt09 As System.Windows.Forms.RadioButton
    Friend WithEvents opt10 As System.Windows.Forms.RadioButton
    Friend WithEvents optTutteFrazioni As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
