<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPunzonatura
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPunzonatura))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optPREMisto = New System.Windows.Forms.RadioButton()
        Me.optPREObterexTS = New System.Windows.Forms.RadioButton()
        Me.optPRELearnJoy = New System.Windows.Forms.RadioButton()
        Me.optPRESFR = New System.Windows.Forms.RadioButton()
        Me.optPRESportident = New System.Windows.Forms.RadioButton()
        Me.optPREToeTouch = New System.Windows.Forms.RadioButton()
        Me.optPREManuale = New System.Windows.Forms.RadioButton()
        Me.GroupTempi = New System.Windows.Forms.GroupBox()
        Me.optTimeMisto = New System.Windows.Forms.RadioButton()
        Me.optTimeObterexTS = New System.Windows.Forms.RadioButton()
        Me.optTimeLearnJoy = New System.Windows.Forms.RadioButton()
        Me.optTimeSFR = New System.Windows.Forms.RadioButton()
        Me.optTimeSportident = New System.Windows.Forms.RadioButton()
        Me.optTimeManuale = New System.Windows.Forms.RadioButton()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupTempi.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optPREMisto)
        Me.GroupBox1.Controls.Add(Me.optPREObterexTS)
        Me.GroupBox1.Controls.Add(Me.optPRELearnJoy)
        Me.GroupBox1.Controls.Add(Me.optPRESFR)
        Me.GroupBox1.Controls.Add(Me.optPRESportident)
        Me.GroupBox1.Controls.Add(Me.optPREToeTouch)
        Me.GroupBox1.Controls.Add(Me.optPREManuale)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(173, 202)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Punzunatura Risposte Pre-o"
        '
        'optPREMisto
        '
        Me.optPREMisto.AutoSize = True
        Me.optPREMisto.Location = New System.Drawing.Point(18, 171)
        Me.optPREMisto.Name = "optPREMisto"
        Me.optPREMisto.Size = New System.Drawing.Size(90, 17)
        Me.optPREMisto.TabIndex = 6
        Me.optPREMisto.Text = "Sistema Misto"
        Me.optPREMisto.UseVisualStyleBackColor = True
        '
        'optPREObterexTS
        '
        Me.optPREObterexTS.AutoSize = True
        Me.optPREObterexTS.Location = New System.Drawing.Point(18, 148)
        Me.optPREObterexTS.Name = "optPREObterexTS"
        Me.optPREObterexTS.Size = New System.Drawing.Size(69, 17)
        Me.optPREObterexTS.TabIndex = 5
        Me.optPREObterexTS.Text = "ObterexTS"
        Me.optPREObterexTS.UseVisualStyleBackColor = True
        '
        'optPRELearnJoy
        '
        Me.optPRELearnJoy.AutoSize = True
        Me.optPRELearnJoy.Location = New System.Drawing.Point(18, 125)
        Me.optPRELearnJoy.Name = "optPRELearnJoy"
        Me.optPRELearnJoy.Size = New System.Drawing.Size(68, 17)
        Me.optPRELearnJoy.TabIndex = 4
        Me.optPRELearnJoy.Text = "LearnJoy"
        Me.optPRELearnJoy.UseVisualStyleBackColor = True
        '
        'optPRESFR
        '
        Me.optPRESFR.AutoSize = True
        Me.optPRESFR.Location = New System.Drawing.Point(18, 102)
        Me.optPRESFR.Name = "optPRESFR"
        Me.optPRESFR.Size = New System.Drawing.Size(46, 17)
        Me.optPRESFR.TabIndex = 3
        Me.optPRESFR.Text = "SFR"
        Me.optPRESFR.UseVisualStyleBackColor = True
        '
        'optPRESportident
        '
        Me.optPRESportident.AutoSize = True
        Me.optPRESportident.Location = New System.Drawing.Point(18, 79)
        Me.optPRESportident.Name = "optPRESportident"
        Me.optPRESportident.Size = New System.Drawing.Size(73, 17)
        Me.optPRESportident.TabIndex = 2
        Me.optPRESportident.Text = "Sportident"
        Me.optPRESportident.UseVisualStyleBackColor = True
        '
        'optPREToeTouch
        '
        Me.optPREToeTouch.AutoSize = True
        Me.optPREToeTouch.Location = New System.Drawing.Point(18, 56)
        Me.optPREToeTouch.Name = "optPREToeTouch"
        Me.optPREToeTouch.Size = New System.Drawing.Size(75, 17)
        Me.optPREToeTouch.TabIndex = 1
        Me.optPREToeTouch.Text = "ToeTouch"
        Me.optPREToeTouch.UseVisualStyleBackColor = True
        '
        'optPREManuale
        '
        Me.optPREManuale.AutoSize = True
        Me.optPREManuale.Checked = True
        Me.optPREManuale.Location = New System.Drawing.Point(18, 33)
        Me.optPREManuale.Name = "optPREManuale"
        Me.optPREManuale.Size = New System.Drawing.Size(66, 17)
        Me.optPREManuale.TabIndex = 0
        Me.optPREManuale.TabStop = True
        Me.optPREManuale.Text = "Manuale"
        Me.optPREManuale.UseVisualStyleBackColor = True
        '
        'GroupTempi
        '
        Me.GroupTempi.Controls.Add(Me.optTimeMisto)
        Me.GroupTempi.Controls.Add(Me.optTimeObterexTS)
        Me.GroupTempi.Controls.Add(Me.optTimeLearnJoy)
        Me.GroupTempi.Controls.Add(Me.optTimeSFR)
        Me.GroupTempi.Controls.Add(Me.optTimeSportident)
        Me.GroupTempi.Controls.Add(Me.optTimeManuale)
        Me.GroupTempi.Location = New System.Drawing.Point(202, 12)
        Me.GroupTempi.Name = "GroupTempi"
        Me.GroupTempi.Size = New System.Drawing.Size(173, 202)
        Me.GroupTempi.TabIndex = 7
        Me.GroupTempi.TabStop = False
        Me.GroupTempi.Text = "Punzunatura Tempi Gara"
        '
        'optTimeMisto
        '
        Me.optTimeMisto.AutoSize = True
        Me.optTimeMisto.Location = New System.Drawing.Point(18, 171)
        Me.optTimeMisto.Name = "optTimeMisto"
        Me.optTimeMisto.Size = New System.Drawing.Size(90, 17)
        Me.optTimeMisto.TabIndex = 6
        Me.optTimeMisto.Text = "Sistema Misto"
        Me.optTimeMisto.UseVisualStyleBackColor = True
        '
        'optTimeObterexTS
        '
        Me.optTimeObterexTS.AutoSize = True
        Me.optTimeObterexTS.Location = New System.Drawing.Point(18, 148)
        Me.optTimeObterexTS.Name = "optTimeObterexTS"
        Me.optTimeObterexTS.Size = New System.Drawing.Size(69, 17)
        Me.optTimeObterexTS.TabIndex = 5
        Me.optTimeObterexTS.Text = "ObterexTS"
        Me.optTimeObterexTS.UseVisualStyleBackColor = True
        '
        'optTimeLearnJoy
        '
        Me.optTimeLearnJoy.AutoSize = True
        Me.optTimeLearnJoy.Location = New System.Drawing.Point(18, 125)
        Me.optTimeLearnJoy.Name = "optTimeLearnJoy"
        Me.optTimeLearnJoy.Size = New System.Drawing.Size(68, 17)
        Me.optTimeLearnJoy.TabIndex = 4
        Me.optTimeLearnJoy.Text = "LearnJoy"
        Me.optTimeLearnJoy.UseVisualStyleBackColor = True
        '
        'optTimeSFR
        '
        Me.optTimeSFR.AutoSize = True
        Me.optTimeSFR.Location = New System.Drawing.Point(18, 102)
        Me.optTimeSFR.Name = "optTimeSFR"
        Me.optTimeSFR.Size = New System.Drawing.Size(46, 17)
        Me.optTimeSFR.TabIndex = 3
        Me.optTimeSFR.Text = "SFR"
        Me.optTimeSFR.UseVisualStyleBackColor = True
        '
        'optTimeSportident
        '
        Me.optTimeSportident.AutoSize = True
        Me.optTimeSportident.Location = New System.Drawing.Point(18, 79)
        Me.optTimeSportident.Name = "optTimeSportident"
        Me.optTimeSportident.Size = New System.Drawing.Size(73, 17)
        Me.optTimeSportident.TabIndex = 2
        Me.optTimeSportident.Text = "Sportident"
        Me.optTimeSportident.UseVisualStyleBackColor = True
        '
        'optTimeManuale
        '
        Me.optTimeManuale.AutoSize = True
        Me.optTimeManuale.Checked = True
        Me.optTimeManuale.Location = New System.Drawing.Point(18, 33)
        Me.optTimeManuale.Name = "optTimeManuale"
        Me.optTimeManuale.Size = New System.Drawing.Size(121, 17)
        Me.optTimeManuale.TabIndex = 0
        Me.optTimeManuale.TabStop = True
        Me.optTimeManuale.Text = "Manuale/ToeTouch"
        Me.optTimeManuale.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.Location = New System.Drawing.Point(44, 220)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(93, 23)
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(236, 220)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(93, 23)
        Me.cmdAnnulla.TabIndex = 9
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'FrmPunzonatura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 253)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.GroupTempi)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPunzonatura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Punzonatura"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupTempi.ResumeLayout(False)
        Me.GroupTempi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optPREMisto As System.Windows.Forms.RadioButton
    Friend WithEvents optPREObterexTS As System.Windows.Forms.RadioButton
    Friend WithEvents optPRELearnJoy As System.Windows.Forms.RadioButton
    Friend WithEvents optPRESFR As System.Windows.Forms.RadioButton
    Friend WithEvents optPRESportident As System.Windows.Forms.RadioButton
    Friend WithEvents optPREToeTouch As System.Windows.Forms.RadioButton
    Friend WithEvents optPREManuale As System.Windows.Forms.RadioButton
    Friend WithEvents GroupTempi As System.Windows.Forms.GroupBox
    Friend WithEvents optTimeMisto As System.Windows.Forms.RadioButton
    Friend WithEvents optTimeObterexTS As System.Windows.Forms.RadioButton
    Friend WithEvents optTimeLearnJoy As System.Windows.Forms.RadioButton
    Friend WithEvents optTimeSFR As System.Windows.Forms.RadioButton
    Friend WithEvents optTimeSportident As System.Windows.Forms.RadioButton
    Friend WithEvents optTimeManuale As System.Windows.Forms.RadioButton
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
