<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPuntoTrial
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.optA = New System.Windows.Forms.RadioButton()
        Me.optB = New System.Windows.Forms.RadioButton()
        Me.optC = New System.Windows.Forms.RadioButton()
        Me.optD = New System.Windows.Forms.RadioButton()
        Me.optE = New System.Windows.Forms.RadioButton()
        Me.optF = New System.Windows.Forms.RadioButton()
        Me.optZ = New System.Windows.Forms.RadioButton()
        Me.lblVerifica = New System.Windows.Forms.Label()
        Me.optX = New System.Windows.Forms.RadioButton()
        Me.txtTempo = New System.Windows.Forms.NumericUpDown()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.lblDecimi = New System.Windows.Forms.Label()
        Me.pnlTime = New System.Windows.Forms.Panel()
        Me.udDecimi = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRisposta = New System.Windows.Forms.TextBox()
        Me.lblRispostaGiusta = New System.Windows.Forms.Label()
        Me.chkDecimi05 = New System.Windows.Forms.CheckBox()
        CType(Me.txtTempo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTime.SuspendLayout()
        CType(Me.udDecimi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optA
        '
        Me.optA.Appearance = System.Windows.Forms.Appearance.Button
        Me.optA.Location = New System.Drawing.Point(26, 0)
        Me.optA.Name = "optA"
        Me.optA.Size = New System.Drawing.Size(25, 25)
        Me.optA.TabIndex = 7
        Me.optA.TabStop = True
        Me.optA.Text = "A"
        Me.optA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optA.UseVisualStyleBackColor = True
        '
        'optB
        '
        Me.optB.Appearance = System.Windows.Forms.Appearance.Button
        Me.optB.Location = New System.Drawing.Point(51, 0)
        Me.optB.Name = "optB"
        Me.optB.Size = New System.Drawing.Size(25, 25)
        Me.optB.TabIndex = 8
        Me.optB.TabStop = True
        Me.optB.Text = "B"
        Me.optB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optB.UseVisualStyleBackColor = True
        '
        'optC
        '
        Me.optC.Appearance = System.Windows.Forms.Appearance.Button
        Me.optC.Location = New System.Drawing.Point(76, 0)
        Me.optC.Name = "optC"
        Me.optC.Size = New System.Drawing.Size(25, 25)
        Me.optC.TabIndex = 9
        Me.optC.TabStop = True
        Me.optC.Text = "C"
        Me.optC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optC.UseVisualStyleBackColor = True
        '
        'optD
        '
        Me.optD.Appearance = System.Windows.Forms.Appearance.Button
        Me.optD.Location = New System.Drawing.Point(101, 0)
        Me.optD.Name = "optD"
        Me.optD.Size = New System.Drawing.Size(25, 25)
        Me.optD.TabIndex = 10
        Me.optD.TabStop = True
        Me.optD.Text = "D"
        Me.optD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optD.UseVisualStyleBackColor = True
        '
        'optE
        '
        Me.optE.Appearance = System.Windows.Forms.Appearance.Button
        Me.optE.Location = New System.Drawing.Point(126, 0)
        Me.optE.Name = "optE"
        Me.optE.Size = New System.Drawing.Size(25, 25)
        Me.optE.TabIndex = 11
        Me.optE.TabStop = True
        Me.optE.Text = "E"
        Me.optE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optE.UseVisualStyleBackColor = True
        '
        'optF
        '
        Me.optF.Appearance = System.Windows.Forms.Appearance.Button
        Me.optF.Location = New System.Drawing.Point(151, 0)
        Me.optF.Name = "optF"
        Me.optF.Size = New System.Drawing.Size(25, 25)
        Me.optF.TabIndex = 12
        Me.optF.TabStop = True
        Me.optF.Text = "F"
        Me.optF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optF.UseVisualStyleBackColor = True
        '
        'optZ
        '
        Me.optZ.Appearance = System.Windows.Forms.Appearance.Button
        Me.optZ.Location = New System.Drawing.Point(182, 0)
        Me.optZ.Name = "optZ"
        Me.optZ.Size = New System.Drawing.Size(25, 25)
        Me.optZ.TabIndex = 13
        Me.optZ.TabStop = True
        Me.optZ.Text = "Z"
        Me.optZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optZ.UseVisualStyleBackColor = True
        '
        'lblVerifica
        '
        Me.lblVerifica.AutoSize = True
        Me.lblVerifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerifica.ForeColor = System.Drawing.Color.Green
        Me.lblVerifica.Location = New System.Drawing.Point(348, 6)
        Me.lblVerifica.Name = "lblVerifica"
        Me.lblVerifica.Size = New System.Drawing.Size(48, 13)
        Me.lblVerifica.TabIndex = 15
        Me.lblVerifica.Text = "O_O_O"
        '
        'optX
        '
        Me.optX.Appearance = System.Windows.Forms.Appearance.Button
        Me.optX.Location = New System.Drawing.Point(213, 0)
        Me.optX.Name = "optX"
        Me.optX.Size = New System.Drawing.Size(25, 25)
        Me.optX.TabIndex = 14
        Me.optX.TabStop = True
        Me.optX.Text = "X"
        Me.optX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.optX.UseVisualStyleBackColor = True
        '
        'txtTempo
        '
        Me.txtTempo.Location = New System.Drawing.Point(5, 2)
        Me.txtTempo.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.txtTempo.Name = "txtTempo"
        Me.txtTempo.Size = New System.Drawing.Size(48, 20)
        Me.txtTempo.TabIndex = 18
        Me.txtTempo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Location = New System.Drawing.Point(3, 6)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(13, 13)
        Me.lblNome.TabIndex = 19
        Me.lblNome.Text = "1"
        '
        'lblDecimi
        '
        Me.lblDecimi.AutoSize = True
        Me.lblDecimi.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDecimi.Location = New System.Drawing.Point(59, 0)
        Me.lblDecimi.Name = "lblDecimi"
        Me.lblDecimi.Size = New System.Drawing.Size(16, 24)
        Me.lblDecimi.TabIndex = 20
        Me.lblDecimi.Text = "."
        '
        'pnlTime
        '
        Me.pnlTime.Controls.Add(Me.chkDecimi05)
        Me.pnlTime.Controls.Add(Me.udDecimi)
        Me.pnlTime.Controls.Add(Me.Label2)
        Me.pnlTime.Controls.Add(Me.txtTempo)
        Me.pnlTime.Controls.Add(Me.lblDecimi)
        Me.pnlTime.Location = New System.Drawing.Point(26, 0)
        Me.pnlTime.Name = "pnlTime"
        Me.pnlTime.Size = New System.Drawing.Size(212, 25)
        Me.pnlTime.TabIndex = 21
        '
        'udDecimi
        '
        Me.udDecimi.Location = New System.Drawing.Point(75, 2)
        Me.udDecimi.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.udDecimi.Name = "udDecimi"
        Me.udDecimi.Size = New System.Drawing.Size(35, 20)
        Me.udDecimi.TabIndex = 21
        Me.udDecimi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(116, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "sec"
        '
        'txtRisposta
        '
        Me.txtRisposta.Location = New System.Drawing.Point(242, 3)
        Me.txtRisposta.Name = "txtRisposta"
        Me.txtRisposta.Size = New System.Drawing.Size(49, 20)
        Me.txtRisposta.TabIndex = 22
        '
        'lblRispostaGiusta
        '
        Me.lblRispostaGiusta.AutoSize = True
        Me.lblRispostaGiusta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRispostaGiusta.ForeColor = System.Drawing.Color.Green
        Me.lblRispostaGiusta.Location = New System.Drawing.Point(297, 6)
        Me.lblRispostaGiusta.Name = "lblRispostaGiusta"
        Me.lblRispostaGiusta.Size = New System.Drawing.Size(47, 13)
        Me.lblRispostaGiusta.TabIndex = 23
        Me.lblRispostaGiusta.Text = "AAAAA"
        '
        'chkDecimi05
        '
        Me.chkDecimi05.AutoSize = True
        Me.chkDecimi05.Location = New System.Drawing.Point(70, 5)
        Me.chkDecimi05.Name = "chkDecimi05"
        Me.chkDecimi05.Size = New System.Drawing.Size(35, 17)
        Me.chkDecimi05.TabIndex = 23
        Me.chkDecimi05.Text = ".5"
        Me.chkDecimi05.UseVisualStyleBackColor = True
        '
        'ucPuntoTrial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblRispostaGiusta)
        Me.Controls.Add(Me.txtRisposta)
        Me.Controls.Add(Me.pnlTime)
        Me.Controls.Add(Me.optX)
        Me.Controls.Add(Me.optZ)
        Me.Controls.Add(Me.optF)
        Me.Controls.Add(Me.optE)
        Me.Controls.Add(Me.optD)
        Me.Controls.Add(Me.optC)
        Me.Controls.Add(Me.optB)
        Me.Controls.Add(Me.optA)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.lblVerifica)
        Me.Name = "ucPuntoTrial"
        Me.Size = New System.Drawing.Size(400, 25)
        CType(Me.txtTempo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTime.ResumeLayout(False)
        Me.pnlTime.PerformLayout()
        CType(Me.udDecimi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents optA As System.Windows.Forms.RadioButton
    Friend WithEvents optB As System.Windows.Forms.RadioButton
    Friend WithEvents optC As System.Windows.Forms.RadioButton
    Friend WithEvents optD As System.Windows.Forms.RadioButton
    Friend WithEvents optE As System.Windows.Forms.RadioButton
    Friend WithEvents optF As System.Windows.Forms.RadioButton
    Friend WithEvents optZ As System.Windows.Forms.RadioButton
    Friend WithEvents lblVerifica As System.Windows.Forms.Label
    Friend WithEvents optX As System.Windows.Forms.RadioButton
    Friend WithEvents txtTempo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents lblDecimi As System.Windows.Forms.Label
    Friend WithEvents pnlTime As System.Windows.Forms.Panel
    Friend WithEvents udDecimi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRisposta As System.Windows.Forms.TextBox
    Friend WithEvents lblRispostaGiusta As System.Windows.Forms.Label
    Friend WithEvents chkDecimi05 As System.Windows.Forms.CheckBox

End Class
