<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCercaFiltroWeb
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCercaFiltroWeb))
        Me.chkPercorso = New System.Windows.Forms.CheckBox()
        Me.cmbPercorso = New System.Windows.Forms.ComboBox()
        Me.udFrazione = New System.Windows.Forms.NumericUpDown()
        Me.chkFrazione = New System.Windows.Forms.CheckBox()
        Me.chkSituazione = New System.Windows.Forms.CheckBox()
        Me.chkSocieta = New System.Windows.Forms.CheckBox()
        Me.chkCategoria = New System.Windows.Forms.CheckBox()
        Me.chkGAR = New System.Windows.Forms.CheckBox()
        Me.chkDIS = New System.Windows.Forms.CheckBox()
        Me.chkRIT = New System.Windows.Forms.CheckBox()
        Me.chkSQU = New System.Windows.Forms.CheckBox()
        Me.chkNPA = New System.Windows.Forms.CheckBox()
        Me.chkPAR = New System.Windows.Forms.CheckBox()
        Me.chkFTM = New System.Windows.Forms.CheckBox()
        Me.chkERR = New System.Windows.Forms.CheckBox()
        Me.chkMAN = New System.Windows.Forms.CheckBox()
        Me.chkCLA = New System.Windows.Forms.CheckBox()
        Me.cmbSocieta = New System.Windows.Forms.ComboBox()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.chkNome = New System.Windows.Forms.CheckBox()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.txtCallero = New System.Windows.Forms.TextBox()
        Me.txtPettorale = New System.Windows.Forms.TextBox()
        Me.chkPettorale = New System.Windows.Forms.CheckBox()
        Me.chkCalleRo = New System.Windows.Forms.CheckBox()
        Me.chkNoleggio = New System.Windows.Forms.CheckBox()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.cmdCerca = New System.Windows.Forms.Button()
        CType(Me.udFrazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkPercorso
        '
        Me.chkPercorso.AutoSize = True
        Me.chkPercorso.Location = New System.Drawing.Point(12, 87)
        Me.chkPercorso.Name = "chkPercorso"
        Me.chkPercorso.Size = New System.Drawing.Size(68, 17)
        Me.chkPercorso.TabIndex = 7
        Me.chkPercorso.Text = "Percorso"
        Me.chkPercorso.UseVisualStyleBackColor = True
        Me.chkPercorso.Visible = False
        '
        'cmbPercorso
        '
        Me.cmbPercorso.FormattingEnabled = True
        Me.cmbPercorso.Location = New System.Drawing.Point(126, 87)
        Me.cmbPercorso.Name = "cmbPercorso"
        Me.cmbPercorso.Size = New System.Drawing.Size(194, 21)
        Me.cmbPercorso.TabIndex = 8
        Me.cmbPercorso.Visible = False
        '
        'udFrazione
        '
        Me.udFrazione.Location = New System.Drawing.Point(463, 87)
        Me.udFrazione.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udFrazione.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udFrazione.Name = "udFrazione"
        Me.udFrazione.Size = New System.Drawing.Size(70, 20)
        Me.udFrazione.TabIndex = 26
        Me.udFrazione.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udFrazione.Visible = False
        '
        'chkFrazione
        '
        Me.chkFrazione.AutoSize = True
        Me.chkFrazione.Location = New System.Drawing.Point(356, 88)
        Me.chkFrazione.Name = "chkFrazione"
        Me.chkFrazione.Size = New System.Drawing.Size(66, 17)
        Me.chkFrazione.TabIndex = 25
        Me.chkFrazione.Text = "Frazione"
        Me.chkFrazione.UseVisualStyleBackColor = True
        Me.chkFrazione.Visible = False
        '
        'chkSituazione
        '
        Me.chkSituazione.AutoSize = True
        Me.chkSituazione.Location = New System.Drawing.Point(12, 110)
        Me.chkSituazione.Name = "chkSituazione"
        Me.chkSituazione.Size = New System.Drawing.Size(75, 17)
        Me.chkSituazione.TabIndex = 9
        Me.chkSituazione.Text = "Situazione"
        Me.chkSituazione.UseVisualStyleBackColor = True
        '
        'chkSocieta
        '
        Me.chkSocieta.AutoSize = True
        Me.chkSocieta.Location = New System.Drawing.Point(12, 64)
        Me.chkSocieta.Name = "chkSocieta"
        Me.chkSocieta.Size = New System.Drawing.Size(62, 17)
        Me.chkSocieta.TabIndex = 5
        Me.chkSocieta.Text = "Società"
        Me.chkSocieta.UseVisualStyleBackColor = True
        '
        'chkCategoria
        '
        Me.chkCategoria.AutoSize = True
        Me.chkCategoria.Location = New System.Drawing.Point(12, 41)
        Me.chkCategoria.Name = "chkCategoria"
        Me.chkCategoria.Size = New System.Drawing.Size(71, 17)
        Me.chkCategoria.TabIndex = 3
        Me.chkCategoria.Text = "Categoria"
        Me.chkCategoria.UseVisualStyleBackColor = True
        '
        'chkGAR
        '
        Me.chkGAR.AutoSize = True
        Me.chkGAR.Location = New System.Drawing.Point(277, 135)
        Me.chkGAR.Name = "chkGAR"
        Me.chkGAR.Size = New System.Drawing.Size(41, 17)
        Me.chkGAR.TabIndex = 19
        Me.chkGAR.Text = "GA"
        Me.chkGAR.UseVisualStyleBackColor = True
        '
        'chkDIS
        '
        Me.chkDIS.AutoSize = True
        Me.chkDIS.Location = New System.Drawing.Point(232, 135)
        Me.chkDIS.Name = "chkDIS"
        Me.chkDIS.Size = New System.Drawing.Size(37, 17)
        Me.chkDIS.TabIndex = 18
        Me.chkDIS.Text = "DI"
        Me.chkDIS.UseVisualStyleBackColor = True
        '
        'chkRIT
        '
        Me.chkRIT.AutoSize = True
        Me.chkRIT.Location = New System.Drawing.Point(186, 135)
        Me.chkRIT.Name = "chkRIT"
        Me.chkRIT.Size = New System.Drawing.Size(37, 17)
        Me.chkRIT.TabIndex = 17
        Me.chkRIT.Text = "RI"
        Me.chkRIT.UseVisualStyleBackColor = True
        '
        'chkSQU
        '
        Me.chkSQU.AutoSize = True
        Me.chkSQU.Location = New System.Drawing.Point(138, 135)
        Me.chkSQU.Name = "chkSQU"
        Me.chkSQU.Size = New System.Drawing.Size(41, 17)
        Me.chkSQU.TabIndex = 16
        Me.chkSQU.Text = "SQ"
        Me.chkSQU.UseVisualStyleBackColor = True
        '
        'chkNPA
        '
        Me.chkNPA.AutoSize = True
        Me.chkNPA.Location = New System.Drawing.Point(93, 135)
        Me.chkNPA.Name = "chkNPA"
        Me.chkNPA.Size = New System.Drawing.Size(41, 17)
        Me.chkNPA.TabIndex = 15
        Me.chkNPA.Text = "NP"
        Me.chkNPA.UseVisualStyleBackColor = True
        '
        'chkPAR
        '
        Me.chkPAR.AutoSize = True
        Me.chkPAR.Location = New System.Drawing.Point(277, 112)
        Me.chkPAR.Name = "chkPAR"
        Me.chkPAR.Size = New System.Drawing.Size(36, 17)
        Me.chkPAR.TabIndex = 14
        Me.chkPAR.Text = "IP"
        Me.chkPAR.UseVisualStyleBackColor = True
        '
        'chkFTM
        '
        Me.chkFTM.AutoSize = True
        Me.chkFTM.Location = New System.Drawing.Point(232, 112)
        Me.chkFTM.Name = "chkFTM"
        Me.chkFTM.Size = New System.Drawing.Size(39, 17)
        Me.chkFTM.TabIndex = 13
        Me.chkFTM.Text = "FT"
        Me.chkFTM.UseVisualStyleBackColor = True
        '
        'chkERR
        '
        Me.chkERR.AutoSize = True
        Me.chkERR.Location = New System.Drawing.Point(186, 112)
        Me.chkERR.Name = "chkERR"
        Me.chkERR.Size = New System.Drawing.Size(40, 17)
        Me.chkERR.TabIndex = 12
        Me.chkERR.Text = "PE"
        Me.chkERR.UseVisualStyleBackColor = True
        '
        'chkMAN
        '
        Me.chkMAN.AutoSize = True
        Me.chkMAN.Location = New System.Drawing.Point(138, 112)
        Me.chkMAN.Name = "chkMAN"
        Me.chkMAN.Size = New System.Drawing.Size(42, 17)
        Me.chkMAN.TabIndex = 11
        Me.chkMAN.Text = "PM"
        Me.chkMAN.UseVisualStyleBackColor = True
        '
        'chkCLA
        '
        Me.chkCLA.AutoSize = True
        Me.chkCLA.Location = New System.Drawing.Point(93, 112)
        Me.chkCLA.Name = "chkCLA"
        Me.chkCLA.Size = New System.Drawing.Size(39, 17)
        Me.chkCLA.TabIndex = 10
        Me.chkCLA.Text = "CL"
        Me.chkCLA.UseVisualStyleBackColor = True
        '
        'cmbSocieta
        '
        Me.cmbSocieta.FormattingEnabled = True
        Me.cmbSocieta.Location = New System.Drawing.Point(126, 64)
        Me.cmbSocieta.Name = "cmbSocieta"
        Me.cmbSocieta.Size = New System.Drawing.Size(194, 21)
        Me.cmbSocieta.TabIndex = 6
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(126, 41)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(194, 21)
        Me.cmbCategoria.TabIndex = 4
        '
        'chkNome
        '
        Me.chkNome.AutoSize = True
        Me.chkNome.Location = New System.Drawing.Point(12, 18)
        Me.chkNome.Name = "chkNome"
        Me.chkNome.Size = New System.Drawing.Size(54, 17)
        Me.chkNome.TabIndex = 1
        Me.chkNome.Text = "Nome"
        Me.chkNome.UseVisualStyleBackColor = True
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(126, 15)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(192, 20)
        Me.txtNome.TabIndex = 2
        '
        'txtCallero
        '
        Me.txtCallero.Location = New System.Drawing.Point(463, 40)
        Me.txtCallero.Name = "txtCallero"
        Me.txtCallero.Size = New System.Drawing.Size(70, 20)
        Me.txtCallero.TabIndex = 23
        '
        'txtPettorale
        '
        Me.txtPettorale.Location = New System.Drawing.Point(463, 14)
        Me.txtPettorale.Name = "txtPettorale"
        Me.txtPettorale.Size = New System.Drawing.Size(70, 20)
        Me.txtPettorale.TabIndex = 21
        '
        'chkPettorale
        '
        Me.chkPettorale.AutoSize = True
        Me.chkPettorale.Location = New System.Drawing.Point(356, 16)
        Me.chkPettorale.Name = "chkPettorale"
        Me.chkPettorale.Size = New System.Drawing.Size(68, 17)
        Me.chkPettorale.TabIndex = 20
        Me.chkPettorale.Text = "Pettorale"
        Me.chkPettorale.UseVisualStyleBackColor = True
        '
        'chkCalleRo
        '
        Me.chkCalleRo.AutoSize = True
        Me.chkCalleRo.Location = New System.Drawing.Point(356, 39)
        Me.chkCalleRo.Name = "chkCalleRo"
        Me.chkCalleRo.Size = New System.Drawing.Size(57, 17)
        Me.chkCalleRo.TabIndex = 22
        Me.chkCalleRo.Text = "CalleRo"
        Me.chkCalleRo.UseVisualStyleBackColor = True
        '
        'chkNoleggio
        '
        Me.chkNoleggio.AutoSize = True
        Me.chkNoleggio.Location = New System.Drawing.Point(356, 64)
        Me.chkNoleggio.Name = "chkNoleggio"
        Me.chkNoleggio.Size = New System.Drawing.Size(105, 17)
        Me.chkNoleggio.TabIndex = 24
        Me.chkNoleggio.Text = "Si-Card Noleggio"
        Me.chkNoleggio.UseVisualStyleBackColor = True
        Me.chkNoleggio.Visible = False
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(356, 130)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(75, 23)
        Me.cmdReset.TabIndex = 28
        Me.cmdReset.Text = "Reset"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'cmdCerca
        '
        Me.cmdCerca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCerca.Image = CType(resources.GetObject("cmdCerca.Image"), System.Drawing.Image)
        Me.cmdCerca.Location = New System.Drawing.Point(492, 113)
        Me.cmdCerca.Name = "cmdCerca"
        Me.cmdCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCerca.Size = New System.Drawing.Size(41, 41)
        Me.cmdCerca.TabIndex = 27
        Me.cmdCerca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCerca.UseVisualStyleBackColor = False
        '
        'FrmCercaFiltroWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 157)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.chkNoleggio)
        Me.Controls.Add(Me.chkCalleRo)
        Me.Controls.Add(Me.chkPettorale)
        Me.Controls.Add(Me.txtCallero)
        Me.Controls.Add(Me.txtPettorale)
        Me.Controls.Add(Me.cmdCerca)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.chkNome)
        Me.Controls.Add(Me.chkPercorso)
        Me.Controls.Add(Me.cmbPercorso)
        Me.Controls.Add(Me.udFrazione)
        Me.Controls.Add(Me.chkFrazione)
        Me.Controls.Add(Me.chkSituazione)
        Me.Controls.Add(Me.chkSocieta)
        Me.Controls.Add(Me.chkCategoria)
        Me.Controls.Add(Me.chkGAR)
        Me.Controls.Add(Me.chkDIS)
        Me.Controls.Add(Me.chkRIT)
        Me.Controls.Add(Me.chkSQU)
        Me.Controls.Add(Me.chkNPA)
        Me.Controls.Add(Me.chkPAR)
        Me.Controls.Add(Me.chkFTM)
        Me.Controls.Add(Me.chkERR)
        Me.Controls.Add(Me.chkMAN)
        Me.Controls.Add(Me.chkCLA)
        Me.Controls.Add(Me.cmbSocieta)
        Me.Controls.Add(Me.cmbCategoria)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCercaFiltroWeb"
        Me.Text = "Cerca"
        Me.TopMost = True
        CType(Me.udFrazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkPercorso As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPercorso As System.Windows.Forms.ComboBox
    Friend WithEvents udFrazione As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkFrazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkSituazione As System.Windows.Forms.CheckBox
    Friend WithEvents chkSocieta As System.Windows.Forms.CheckBox
    Friend WithEvents chkCategoria As System.Windows.Forms.CheckBox
    Friend WithEvents chkGAR As System.Windows.Forms.CheckBox
    Friend WithEvents chkDIS As System.Windows.Forms.CheckBox
    Friend WithEvents chkRIT As System.Windows.Forms.CheckBox
    Friend WithEvents chkSQU As System.Windows.Forms.CheckBox
    Friend WithEvents chkNPA As System.Windows.Forms.CheckBox
    Friend WithEvents chkPAR As System.Windows.Forms.CheckBox
    Friend WithEvents chkFTM As System.Windows.Forms.CheckBox
    Friend WithEvents chkERR As System.Windows.Forms.CheckBox
    Friend WithEvents chkMAN As System.Windows.Forms.CheckBox
    Friend WithEvents chkCLA As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSocieta As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents chkNome As System.Windows.Forms.CheckBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Public WithEvents cmdCerca As System.Windows.Forms.Button
    Friend WithEvents txtCallero As System.Windows.Forms.TextBox
    Friend WithEvents txtPettorale As System.Windows.Forms.TextBox
    Friend WithEvents chkPettorale As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalleRo As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoleggio As System.Windows.Forms.CheckBox
    Friend WithEvents cmdReset As System.Windows.Forms.Button
End Class
