<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControlPanel
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControlPanel))
        Me.cmdGriglia = New System.Windows.Forms.Button()
        Me.cmdClassifica = New System.Windows.Forms.Button()
        Me.cmdPodio = New System.Windows.Forms.Button()
        Me.cmdPodioFlag = New System.Windows.Forms.Button()
        Me.cmdPodioDoppio = New System.Windows.Forms.Button()
        Me.lblCategoria1 = New System.Windows.Forms.Label()
        Me.udStart = New System.Windows.Forms.NumericUpDown()
        Me.cmdCategoria1 = New System.Windows.Forms.Button()
        Me.cmdSponsor = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdCategoria2 = New System.Windows.Forms.Button()
        Me.lblCategoria2 = New System.Windows.Forms.Label()
        Me.groupPosizione = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbSponsor = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkStaffetta = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmdAggiorna = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.txtStatusMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdEsporta = New System.Windows.Forms.Button()
        Me.cmdPodio6 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkTempoPodio = New System.Windows.Forms.CheckBox()
        CType(Me.udStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.groupPosizione.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdGriglia
        '
        Me.cmdGriglia.Location = New System.Drawing.Point(12, 68)
        Me.cmdGriglia.Name = "cmdGriglia"
        Me.cmdGriglia.Size = New System.Drawing.Size(102, 48)
        Me.cmdGriglia.TabIndex = 100
        Me.cmdGriglia.Text = "Griglia"
        Me.cmdGriglia.UseVisualStyleBackColor = True
        '
        'cmdClassifica
        '
        Me.cmdClassifica.Location = New System.Drawing.Point(120, 68)
        Me.cmdClassifica.Name = "cmdClassifica"
        Me.cmdClassifica.Size = New System.Drawing.Size(102, 48)
        Me.cmdClassifica.TabIndex = 101
        Me.cmdClassifica.Text = "Classifica"
        Me.cmdClassifica.UseVisualStyleBackColor = True
        '
        'cmdPodio
        '
        Me.cmdPodio.Location = New System.Drawing.Point(228, 68)
        Me.cmdPodio.Name = "cmdPodio"
        Me.cmdPodio.Size = New System.Drawing.Size(102, 48)
        Me.cmdPodio.TabIndex = 102
        Me.cmdPodio.Text = "Podio"
        Me.cmdPodio.UseVisualStyleBackColor = True
        '
        'cmdPodioFlag
        '
        Me.cmdPodioFlag.Location = New System.Drawing.Point(336, 68)
        Me.cmdPodioFlag.Name = "cmdPodioFlag"
        Me.cmdPodioFlag.Size = New System.Drawing.Size(102, 48)
        Me.cmdPodioFlag.TabIndex = 103
        Me.cmdPodioFlag.Text = "Podio Flag"
        Me.cmdPodioFlag.UseVisualStyleBackColor = True
        '
        'cmdPodioDoppio
        '
        Me.cmdPodioDoppio.Location = New System.Drawing.Point(444, 68)
        Me.cmdPodioDoppio.Name = "cmdPodioDoppio"
        Me.cmdPodioDoppio.Size = New System.Drawing.Size(102, 48)
        Me.cmdPodioDoppio.TabIndex = 104
        Me.cmdPodioDoppio.Text = "Podio Doppio"
        Me.cmdPodioDoppio.UseVisualStyleBackColor = True
        '
        'lblCategoria1
        '
        Me.lblCategoria1.AutoSize = True
        Me.lblCategoria1.Location = New System.Drawing.Point(6, 24)
        Me.lblCategoria1.Name = "lblCategoria1"
        Me.lblCategoria1.Size = New System.Drawing.Size(27, 13)
        Me.lblCategoria1.TabIndex = 6
        Me.lblCategoria1.Text = "xxxx"
        '
        'udStart
        '
        Me.udStart.Location = New System.Drawing.Point(15, 19)
        Me.udStart.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.udStart.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udStart.Name = "udStart"
        Me.udStart.Size = New System.Drawing.Size(57, 20)
        Me.udStart.TabIndex = 7
        Me.udStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udStart.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdCategoria1
        '
        Me.cmdCategoria1.Location = New System.Drawing.Point(102, 19)
        Me.cmdCategoria1.Name = "cmdCategoria1"
        Me.cmdCategoria1.Size = New System.Drawing.Size(33, 23)
        Me.cmdCategoria1.TabIndex = 8
        Me.cmdCategoria1.Text = "..."
        Me.cmdCategoria1.UseVisualStyleBackColor = True
        '
        'cmdSponsor
        '
        Me.cmdSponsor.Location = New System.Drawing.Point(657, 68)
        Me.cmdSponsor.Name = "cmdSponsor"
        Me.cmdSponsor.Size = New System.Drawing.Size(102, 48)
        Me.cmdSponsor.TabIndex = 106
        Me.cmdSponsor.Text = "Sponsor"
        Me.cmdSponsor.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdCategoria1)
        Me.GroupBox1.Controls.Add(Me.lblCategoria1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(141, 50)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Categoria1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdCategoria2)
        Me.GroupBox2.Controls.Add(Me.lblCategoria2)
        Me.GroupBox2.Location = New System.Drawing.Point(160, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(141, 50)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Categoria2"
        '
        'cmdCategoria2
        '
        Me.cmdCategoria2.Location = New System.Drawing.Point(102, 21)
        Me.cmdCategoria2.Name = "cmdCategoria2"
        Me.cmdCategoria2.Size = New System.Drawing.Size(33, 23)
        Me.cmdCategoria2.TabIndex = 8
        Me.cmdCategoria2.Text = "..."
        Me.cmdCategoria2.UseVisualStyleBackColor = True
        '
        'lblCategoria2
        '
        Me.lblCategoria2.AutoSize = True
        Me.lblCategoria2.Location = New System.Drawing.Point(6, 24)
        Me.lblCategoria2.Name = "lblCategoria2"
        Me.lblCategoria2.Size = New System.Drawing.Size(27, 13)
        Me.lblCategoria2.TabIndex = 6
        Me.lblCategoria2.Text = "xxxx"
        '
        'groupPosizione
        '
        Me.groupPosizione.Controls.Add(Me.udStart)
        Me.groupPosizione.Location = New System.Drawing.Point(382, 13)
        Me.groupPosizione.Name = "groupPosizione"
        Me.groupPosizione.Size = New System.Drawing.Size(84, 49)
        Me.groupPosizione.TabIndex = 4
        Me.groupPosizione.TabStop = False
        Me.groupPosizione.Text = "Posizione"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbSponsor)
        Me.GroupBox3.Location = New System.Drawing.Point(565, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(194, 49)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sponsor"
        '
        'cmbSponsor
        '
        Me.cmbSponsor.FormattingEnabled = True
        Me.cmbSponsor.Location = New System.Drawing.Point(7, 18)
        Me.cmbSponsor.Name = "cmbSponsor"
        Me.cmbSponsor.Size = New System.Drawing.Size(181, 21)
        Me.cmbSponsor.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkStaffetta)
        Me.GroupBox4.Location = New System.Drawing.Point(307, 13)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(69, 50)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Staffetta"
        '
        'chkStaffetta
        '
        Me.chkStaffetta.AutoSize = True
        Me.chkStaffetta.Location = New System.Drawing.Point(15, 23)
        Me.chkStaffetta.Name = "chkStaffetta"
        Me.chkStaffetta.Size = New System.Drawing.Size(15, 14)
        Me.chkStaffetta.TabIndex = 0
        Me.chkStaffetta.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdAggiorna)
        Me.GroupBox5.Location = New System.Drawing.Point(767, 13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(69, 49)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Aggiorna"
        '
        'cmdAggiorna
        '
        Me.cmdAggiorna.Location = New System.Drawing.Point(6, 19)
        Me.cmdAggiorna.Name = "cmdAggiorna"
        Me.cmdAggiorna.Size = New System.Drawing.Size(57, 23)
        Me.cmdAggiorna.TabIndex = 0
        Me.cmdAggiorna.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStatusMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 120)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(851, 22)
        Me.StatusStrip1.TabIndex = 106
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'txtStatusMessage
        '
        Me.txtStatusMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtStatusMessage.Name = "txtStatusMessage"
        Me.txtStatusMessage.Size = New System.Drawing.Size(0, 17)
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Image = Global.Visual.My.Resources.Resources.Download
        Me.cmdEsporta.Location = New System.Drawing.Point(767, 69)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(63, 48)
        Me.cmdEsporta.TabIndex = 107
        Me.cmdEsporta.UseVisualStyleBackColor = True
        '
        'cmdPodio6
        '
        Me.cmdPodio6.Location = New System.Drawing.Point(549, 68)
        Me.cmdPodio6.Name = "cmdPodio6"
        Me.cmdPodio6.Size = New System.Drawing.Size(102, 48)
        Me.cmdPodio6.TabIndex = 105
        Me.cmdPodio6.Text = "Podio 6"
        Me.cmdPodio6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkTempoPodio)
        Me.GroupBox6.Location = New System.Drawing.Point(472, 13)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(87, 50)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Tempo Podio"
        '
        'chkTempoPodio
        '
        Me.chkTempoPodio.AutoSize = True
        Me.chkTempoPodio.Checked = True
        Me.chkTempoPodio.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTempoPodio.Location = New System.Drawing.Point(15, 23)
        Me.chkTempoPodio.Name = "chkTempoPodio"
        Me.chkTempoPodio.Size = New System.Drawing.Size(15, 14)
        Me.chkTempoPodio.TabIndex = 0
        Me.chkTempoPodio.UseVisualStyleBackColor = True
        '
        'frmControlPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(851, 142)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.cmdPodio6)
        Me.Controls.Add(Me.cmdEsporta)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.groupPosizione)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdSponsor)
        Me.Controls.Add(Me.cmdPodioDoppio)
        Me.Controls.Add(Me.cmdPodioFlag)
        Me.Controls.Add(Me.cmdPodio)
        Me.Controls.Add(Me.cmdClassifica)
        Me.Controls.Add(Me.cmdGriglia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmControlPanel"
        Me.Text = "Control Panel"
        CType(Me.udStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.groupPosizione.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdGriglia As System.Windows.Forms.Button
    Friend WithEvents cmdClassifica As System.Windows.Forms.Button
    Friend WithEvents cmdPodio As System.Windows.Forms.Button
    Friend WithEvents cmdPodioFlag As System.Windows.Forms.Button
    Friend WithEvents cmdPodioDoppio As System.Windows.Forms.Button
    Friend WithEvents lblCategoria1 As System.Windows.Forms.Label
    Friend WithEvents udStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdCategoria1 As System.Windows.Forms.Button
    Friend WithEvents cmdSponsor As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCategoria2 As System.Windows.Forms.Button
    Friend WithEvents lblCategoria2 As System.Windows.Forms.Label
    Friend WithEvents groupPosizione As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSponsor As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkStaffetta As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAggiorna As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtStatusMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmdEsporta As System.Windows.Forms.Button
    Friend WithEvents cmdPodio6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTempoPodio As System.Windows.Forms.CheckBox
End Class
