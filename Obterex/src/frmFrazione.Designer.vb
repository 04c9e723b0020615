<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFrazione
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFrazione))
        Me.opt01 = New System.Windows.Forms.RadioButton()
        Me.opt02 = New System.Windows.Forms.RadioButton()
        Me.opt03 = New System.Windows.Forms.RadioButton()
        Me.opt06 = New System.Windows.Forms.RadioButton()
        Me.opt05 = New System.Windows.Forms.RadioButton()
        Me.opt04 = New System.Windows.Forms.RadioButton()
        Me.opt09 = New System.Windows.Forms.RadioButton()
        Me.opt08 = New System.Windows.Forms.RadioButton()
        Me.opt07 = New System.Windows.Forms.RadioButton()
        Me.opt10 = New System.Windows.Forms.RadioButton()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'opt01
        '
        Me.opt01.AutoSize = True
        Me.opt01.Location = New System.Drawing.Point(12, 12)
        Me.opt01.Name = "opt01"
        Me.opt01.Size = New System.Drawing.Size(31, 17)
        Me.opt01.TabIndex = 0
        Me.opt01.Text = "1"
        Me.opt01.UseVisualStyleBackColor = True
        '
        'opt02
        '
        Me.opt02.AutoSize = True
        Me.opt02.Checked = True
        Me.opt02.Location = New System.Drawing.Point(49, 12)
        Me.opt02.Name = "opt02"
        Me.opt02.Size = New System.Drawing.Size(31, 17)
        Me.opt02.TabIndex = 1
        Me.opt02.TabStop = True
        Me.opt02.Text = "2"
        Me.opt02.UseVisualStyleBackColor = True
        '
        'opt03
        '
        Me.opt03.AutoSize = True
        Me.opt03.Location = New System.Drawing.Point(86, 12)
        Me.opt03.Name = "opt03"
        Me.opt03.Size = New System.Drawing.Size(31, 17)
        Me.opt03.TabIndex = 2
        Me.opt03.Text = "3"
        Me.opt03.UseVisualStyleBackColor = True
        '
        'opt06
        '
        Me.opt06.AutoSize = True
        Me.opt06.Location = New System.Drawing.Point(197, 12)
        Me.opt06.Name = "opt06"
        Me.opt06.Size = New System.Drawing.Size(31, 17)
        Me.opt06.TabIndex = 5
        Me.opt06.Text = "6"
        Me.opt06.UseVisualStyleBackColor = True
        '
        'opt05
        '
        Me.opt05.AutoSize = True
        Me.opt05.Location = New System.Drawing.Point(160, 12)
        Me.opt05.Name = "opt05"
        Me.opt05.Size = New System.Drawing.Size(31, 17)
        Me.opt05.TabIndex = 4
        Me.opt05.Text = "5"
        Me.opt05.UseVisualStyleBackColor = True
        '
        'opt04
        '
        Me.opt04.AutoSize = True
        Me.opt04.Location = New System.Drawing.Point(123, 12)
        Me.opt04.Name = "opt04"
        Me.opt04.Size = New System.Drawing.Size(31, 17)
        Me.opt04.TabIndex = 3
        Me.opt04.Text = "4"
        Me.opt04.UseVisualStyleBackColor = True
        '
        'opt09
        '
        Me.opt09.AutoSize = True
        Me.opt09.Location = New System.Drawing.Point(308, 12)
        Me.opt09.Name = "opt09"
        Me.opt09.Size = New System.Drawing.Size(31, 17)
        Me.opt09.TabIndex = 8
        Me.opt09.Text = "9"
        Me.opt09.UseVisualStyleBackColor = True
        '
        'opt08
        '
        Me.opt08.AutoSize = True
        Me.opt08.Location = New System.Drawing.Point(271, 12)
        Me.opt08.Name = "opt08"
        Me.opt08.Size = New System.Drawing.Size(31, 17)
        Me.opt08.TabIndex = 7
        Me.opt08.Text = "8"
        Me.opt08.UseVisualStyleBackColor = True
        '
        'opt07
        '
        Me.opt07.AutoSize = True
        Me.opt07.Location = New System.Drawing.Point(234, 12)
        Me.opt07.Name = "opt07"
        Me.opt07.Size = New System.Drawing.Size(31, 17)
        Me.opt07.TabIndex = 6
        Me.opt07.Text = "7"
        Me.opt07.UseVisualStyleBackColor = True
        '
        'opt10
        '
        Me.opt10.AutoSize = True
        Me.opt10.Location = New System.Drawing.Point(345, 12)
        Me.opt10.Name = "opt10"
        Me.opt10.Size = New System.Drawing.Size(37, 17)
        Me.opt10.TabIndex = 9
        Me.opt10.Text = "10"
        Me.opt10.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(86, 45)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 10
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(227, 45)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 11
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'frmFrazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 76)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.opt10)
        Me.Controls.Add(Me.opt09)
        Me.Controls.Add(Me.opt08)
        Me.Controls.Add(Me.opt07)
        Me.Controls.Add(Me.opt06)
        Me.Controls.Add(Me.opt05)
        Me.Controls.Add(Me.opt04)
        Me.Controls.Add(Me.opt03)
        Me.Controls.Add(Me.opt02)
        Me.Controls.Add(Me.opt01)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFrazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleziona Frazione"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents opt01 As System.Windows.Forms.RadioButton
    Friend WithEvents opt02 As System.Windows.Forms.RadioButton
    Friend WithEvents opt03 As System.Windows.Forms.RadioButton
    Friend WithEvents opt06 As System.Windows.Forms.RadioButton
    Friend WithEvents opt05 As System.Windows.Forms.RadioButton
    Friend WithEvents opt04 As System.Windows.Forms.RadioButton
    Friend WithEvents opt09 As System.Windows.Forms.RadioButton
    Friend WithEvents opt08 As System.Windows.Forms.RadioButton
    Friend WithEvents opt07 As System.Windows.Forms.RadioButton
    Friend WithEvents opt10 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
