<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RistampaRicevuta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RistampaRicevuta))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRicevute = New System.Windows.Forms.Label()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkAnnullaPrecedenti = New System.Windows.Forms.CheckBox()
        Me.cmbRicevute = New System.Windows.Forms.ComboBox()
        Me.optModifica = New System.Windows.Forms.RadioButton()
        Me.optNuovo = New System.Windows.Forms.RadioButton()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ricevute già stampante:"
        '
        'lblRicevute
        '
        Me.lblRicevute.Location = New System.Drawing.Point(13, 30)
        Me.lblRicevute.Name = "lblRicevute"
        Me.lblRicevute.Size = New System.Drawing.Size(363, 63)
        Me.lblRicevute.TabIndex = 1
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(220, 176)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(75, 23)
        Me.cmdStampa.TabIndex = 6
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAnnullaPrecedenti)
        Me.GroupBox1.Controls.Add(Me.cmbRicevute)
        Me.GroupBox1.Controls.Add(Me.optModifica)
        Me.GroupBox1.Controls.Add(Me.optNuovo)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(363, 74)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Numero ricevuta"
        '
        'chkAnnullaPrecedenti
        '
        Me.chkAnnullaPrecedenti.AutoSize = True
        Me.chkAnnullaPrecedenti.Location = New System.Drawing.Point(7, 51)
        Me.chkAnnullaPrecedenti.Name = "chkAnnullaPrecedenti"
        Me.chkAnnullaPrecedenti.Size = New System.Drawing.Size(155, 17)
        Me.chkAnnullaPrecedenti.TabIndex = 5
        Me.chkAnnullaPrecedenti.Text = "Annulla ricevute precedenti"
        Me.chkAnnullaPrecedenti.UseVisualStyleBackColor = True
        '
        'cmbRicevute
        '
        Me.cmbRicevute.FormattingEnabled = True
        Me.cmbRicevute.Location = New System.Drawing.Point(263, 20)
        Me.cmbRicevute.Name = "cmbRicevute"
        Me.cmbRicevute.Size = New System.Drawing.Size(78, 21)
        Me.cmbRicevute.TabIndex = 4
        '
        'optModifica
        '
        Me.optModifica.AutoSize = True
        Me.optModifica.Checked = True
        Me.optModifica.Location = New System.Drawing.Point(136, 20)
        Me.optModifica.Name = "optModifica"
        Me.optModifica.Size = New System.Drawing.Size(121, 17)
        Me.optModifica.TabIndex = 3
        Me.optModifica.TabStop = True
        Me.optModifica.Text = "Modifica ricevuta N°"
        Me.optModifica.UseVisualStyleBackColor = True
        '
        'optNuovo
        '
        Me.optNuovo.AutoSize = True
        Me.optNuovo.Location = New System.Drawing.Point(7, 20)
        Me.optNuovo.Name = "optNuovo"
        Me.optNuovo.Size = New System.Drawing.Size(95, 17)
        Me.optNuovo.TabIndex = 2
        Me.optNuovo.Text = "Nuovo numero"
        Me.optNuovo.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(301, 176)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 7
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'RistampaRicevuta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 208)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.lblRicevute)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RistampaRicevuta"
        Me.Text = "Stampa Ricevuta"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRicevute As System.Windows.Forms.Label
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRicevute As System.Windows.Forms.ComboBox
    Friend WithEvents optModifica As System.Windows.Forms.RadioButton
    Friend WithEvents optNuovo As System.Windows.Forms.RadioButton
    Friend WithEvents chkAnnullaPrecedenti As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
