<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClassificaISF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClassificaISF))
        Me.txtFileGara1 = New System.Windows.Forms.TextBox()
        Me.cmdGara1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.chkGara1 = New System.Windows.Forms.CheckBox()
        Me.chkGara2 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFileGara2 = New System.Windows.Forms.TextBox()
        Me.cmdGara2 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdEsportaPDF = New System.Windows.Forms.Button()
        Me.cmdEsportaExcel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optAggregata = New System.Windows.Forms.RadioButton()
        Me.optScuole = New System.Windows.Forms.RadioButton()
        Me.optSelezioni = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optStampaCompleta = New System.Windows.Forms.RadioButton()
        Me.optStampaSemplice = New System.Windows.Forms.RadioButton()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFileGara1
        '
        Me.txtFileGara1.Enabled = False
        Me.txtFileGara1.Location = New System.Drawing.Point(8, 25)
        Me.txtFileGara1.Name = "txtFileGara1"
        Me.txtFileGara1.Size = New System.Drawing.Size(376, 20)
        Me.txtFileGara1.TabIndex = 11
        '
        'cmdGara1
        '
        Me.cmdGara1.Location = New System.Drawing.Point(390, 25)
        Me.cmdGara1.Name = "cmdGara1"
        Me.cmdGara1.Size = New System.Drawing.Size(29, 20)
        Me.cmdGara1.TabIndex = 12
        Me.cmdGara1.Text = "..."
        Me.cmdGara1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "Gara 1"
        '
        'cmdEsci
        '
        Me.cmdEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEsci.Location = New System.Drawing.Point(312, 282)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(107, 23)
        Me.cmdEsci.TabIndex = 220
        Me.cmdEsci.Text = "Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'chkGara1
        '
        Me.chkGara1.AutoSize = True
        Me.chkGara1.Location = New System.Drawing.Point(175, 4)
        Me.chkGara1.Name = "chkGara1"
        Me.chkGara1.Size = New System.Drawing.Size(102, 17)
        Me.chkGara1.TabIndex = 10
        Me.chkGara1.Text = "Usa gara aperta"
        Me.chkGara1.UseVisualStyleBackColor = True
        '
        'chkGara2
        '
        Me.chkGara2.AutoSize = True
        Me.chkGara2.Checked = True
        Me.chkGara2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGara2.Location = New System.Drawing.Point(175, 53)
        Me.chkGara2.Name = "chkGara2"
        Me.chkGara2.Size = New System.Drawing.Size(102, 17)
        Me.chkGara2.TabIndex = 20
        Me.chkGara2.Text = "Usa gara aperta"
        Me.chkGara2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 106
        Me.Label4.Text = "Gara 2"
        '
        'txtFileGara2
        '
        Me.txtFileGara2.Enabled = False
        Me.txtFileGara2.Location = New System.Drawing.Point(8, 74)
        Me.txtFileGara2.Name = "txtFileGara2"
        Me.txtFileGara2.Size = New System.Drawing.Size(376, 20)
        Me.txtFileGara2.TabIndex = 21
        '
        'cmdGara2
        '
        Me.cmdGara2.Location = New System.Drawing.Point(390, 74)
        Me.cmdGara2.Name = "cmdGara2"
        Me.cmdGara2.Size = New System.Drawing.Size(29, 20)
        Me.cmdGara2.TabIndex = 22
        Me.cmdGara2.Text = "..."
        Me.cmdGara2.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 203)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(168, 102)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 86
        Me.PictureBox1.TabStop = False
        '
        'cmdEsportaPDF
        '
        Me.cmdEsportaPDF.Location = New System.Drawing.Point(312, 224)
        Me.cmdEsportaPDF.Name = "cmdEsportaPDF"
        Me.cmdEsportaPDF.Size = New System.Drawing.Size(107, 23)
        Me.cmdEsportaPDF.TabIndex = 200
        Me.cmdEsportaPDF.Text = "Esporta PDF"
        Me.cmdEsportaPDF.UseVisualStyleBackColor = True
        '
        'cmdEsportaExcel
        '
        Me.cmdEsportaExcel.Location = New System.Drawing.Point(312, 253)
        Me.cmdEsportaExcel.Name = "cmdEsportaExcel"
        Me.cmdEsportaExcel.Size = New System.Drawing.Size(107, 23)
        Me.cmdEsportaExcel.TabIndex = 210
        Me.cmdEsportaExcel.Text = "Esporta Excel"
        Me.cmdEsportaExcel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optAggregata)
        Me.GroupBox1.Controls.Add(Me.optScuole)
        Me.GroupBox1.Controls.Add(Me.optSelezioni)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(411, 45)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Classifica"
        '
        'optAggregata
        '
        Me.optAggregata.AutoSize = True
        Me.optAggregata.Location = New System.Drawing.Point(309, 19)
        Me.optAggregata.Name = "optAggregata"
        Me.optAggregata.Size = New System.Drawing.Size(74, 17)
        Me.optAggregata.TabIndex = 2
        Me.optAggregata.Text = "Aggregata"
        Me.optAggregata.UseVisualStyleBackColor = True
        '
        'optScuole
        '
        Me.optScuole.AutoSize = True
        Me.optScuole.Location = New System.Drawing.Point(172, 19)
        Me.optScuole.Name = "optScuole"
        Me.optScuole.Size = New System.Drawing.Size(58, 17)
        Me.optScuole.TabIndex = 1
        Me.optScuole.Text = "Scuole"
        Me.optScuole.UseVisualStyleBackColor = True
        '
        'optSelezioni
        '
        Me.optSelezioni.AutoSize = True
        Me.optSelezioni.Checked = True
        Me.optSelezioni.Location = New System.Drawing.Point(7, 20)
        Me.optSelezioni.Name = "optSelezioni"
        Me.optSelezioni.Size = New System.Drawing.Size(67, 17)
        Me.optSelezioni.TabIndex = 0
        Me.optSelezioni.TabStop = True
        Me.optSelezioni.Text = "Selezioni"
        Me.optSelezioni.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optStampaCompleta)
        Me.GroupBox2.Controls.Add(Me.optStampaSemplice)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(411, 45)
        Me.GroupBox2.TabIndex = 221
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Stampa"
        '
        'optStampaCompleta
        '
        Me.optStampaCompleta.AutoSize = True
        Me.optStampaCompleta.Location = New System.Drawing.Point(172, 19)
        Me.optStampaCompleta.Name = "optStampaCompleta"
        Me.optStampaCompleta.Size = New System.Drawing.Size(69, 17)
        Me.optStampaCompleta.TabIndex = 1
        Me.optStampaCompleta.Text = "Completa"
        Me.optStampaCompleta.UseVisualStyleBackColor = True
        '
        'optStampaSemplice
        '
        Me.optStampaSemplice.AutoSize = True
        Me.optStampaSemplice.Checked = True
        Me.optStampaSemplice.Location = New System.Drawing.Point(7, 20)
        Me.optStampaSemplice.Name = "optStampaSemplice"
        Me.optStampaSemplice.Size = New System.Drawing.Size(68, 17)
        Me.optStampaSemplice.TabIndex = 0
        Me.optStampaSemplice.TabStop = True
        Me.optStampaSemplice.Text = "Semplice"
        Me.optStampaSemplice.UseVisualStyleBackColor = True
        '
        'FrmClassificaISF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 312)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdEsportaExcel)
        Me.Controls.Add(Me.cmdEsportaPDF)
        Me.Controls.Add(Me.chkGara2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFileGara2)
        Me.Controls.Add(Me.cmdGara2)
        Me.Controls.Add(Me.chkGara1)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtFileGara1)
        Me.Controls.Add(Me.cmdGara1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmClassificaISF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Classifica ISF"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFileGara1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdGara1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents chkGara1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkGara2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFileGara2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdGara2 As System.Windows.Forms.Button
    Friend WithEvents cmdEsportaPDF As System.Windows.Forms.Button
    Friend WithEvents cmdEsportaExcel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optAggregata As System.Windows.Forms.RadioButton
    Friend WithEvents optScuole As System.Windows.Forms.RadioButton
    Friend WithEvents optSelezioni As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optStampaCompleta As System.Windows.Forms.RadioButton
    Friend WithEvents optStampaSemplice As System.Windows.Forms.RadioButton
End Class
