<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmOpzioni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpzioni))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cartella = New System.Windows.Forms.TabControl()
        Me.TabStato = New System.Windows.Forms.TabPage()
        Me.CartellaStatoGara = New System.Windows.Forms.GroupBox()
        Me.OptInserimento = New System.Windows.Forms.RadioButton()
        Me.OptPreGaraChiuso = New System.Windows.Forms.RadioButton()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.OptPartenza = New System.Windows.Forms.RadioButton()
        Me.OptGaraChiusa = New System.Windows.Forms.RadioButton()
        Me.OptPregara = New System.Windows.Forms.RadioButton()
        Me.TabChiusura = New System.Windows.Forms.TabPage()
        Me.CartellaChiusura = New System.Windows.Forms.GroupBox()
        Me.cmdNP = New System.Windows.Forms.Button()
        Me.optNP = New System.Windows.Forms.RadioButton()
        Me.CmdChiusuraAnnulla = New System.Windows.Forms.Button()
        Me.CmdOkChiusura = New System.Windows.Forms.Button()
        Me.CmdDIS = New System.Windows.Forms.Button()
        Me.CmdFTM = New System.Windows.Forms.Button()
        Me.OptDIS = New System.Windows.Forms.RadioButton()
        Me.OptFTM = New System.Windows.Forms.RadioButton()
        Me.Cartella.SuspendLayout()
        Me.TabStato.SuspendLayout()
        Me.CartellaStatoGara.SuspendLayout()
        Me.TabChiusura.SuspendLayout()
        Me.CartellaChiusura.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cartella
        '
        Me.Cartella.Controls.Add(Me.TabStato)
        Me.Cartella.Controls.Add(Me.TabChiusura)
        Me.Cartella.Location = New System.Drawing.Point(1, 3)
        Me.Cartella.Name = "Cartella"
        Me.Cartella.SelectedIndex = 0
        Me.Cartella.Size = New System.Drawing.Size(309, 214)
        Me.Cartella.TabIndex = 8
        '
        'TabStato
        '
        Me.TabStato.Controls.Add(Me.CartellaStatoGara)
        Me.TabStato.Location = New System.Drawing.Point(4, 22)
        Me.TabStato.Name = "TabStato"
        Me.TabStato.Padding = New System.Windows.Forms.Padding(3)
        Me.TabStato.Size = New System.Drawing.Size(301, 188)
        Me.TabStato.TabIndex = 0
        Me.TabStato.Text = "Stato Gara"
        Me.TabStato.UseVisualStyleBackColor = True
        '
        'CartellaStatoGara
        '
        Me.CartellaStatoGara.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaStatoGara.Controls.Add(Me.OptInserimento)
        Me.CartellaStatoGara.Controls.Add(Me.OptPreGaraChiuso)
        Me.CartellaStatoGara.Controls.Add(Me.CmdOk)
        Me.CartellaStatoGara.Controls.Add(Me.CmdAnnulla)
        Me.CartellaStatoGara.Controls.Add(Me.OptPartenza)
        Me.CartellaStatoGara.Controls.Add(Me.OptGaraChiusa)
        Me.CartellaStatoGara.Controls.Add(Me.OptPregara)
        Me.CartellaStatoGara.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaStatoGara.Location = New System.Drawing.Point(6, 6)
        Me.CartellaStatoGara.Name = "CartellaStatoGara"
        Me.CartellaStatoGara.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaStatoGara.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaStatoGara.Size = New System.Drawing.Size(288, 177)
        Me.CartellaStatoGara.TabIndex = 8
        Me.CartellaStatoGara.TabStop = False
        '
        'OptInserimento
        '
        Me.OptInserimento.BackColor = System.Drawing.SystemColors.Control
        Me.OptInserimento.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptInserimento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptInserimento.Location = New System.Drawing.Point(16, 16)
        Me.OptInserimento.Name = "OptInserimento"
        Me.OptInserimento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptInserimento.Size = New System.Drawing.Size(251, 27)
        Me.OptInserimento.TabIndex = 15
        Me.OptInserimento.TabStop = True
        Me.OptInserimento.Text = "Inserimento Percorsi - Categorie - Atleti"
        Me.OptInserimento.UseVisualStyleBackColor = False
        '
        'OptPreGaraChiuso
        '
        Me.OptPreGaraChiuso.BackColor = System.Drawing.SystemColors.Control
        Me.OptPreGaraChiuso.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPreGaraChiuso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPreGaraChiuso.Location = New System.Drawing.Point(16, 64)
        Me.OptPreGaraChiuso.Name = "OptPreGaraChiuso"
        Me.OptPreGaraChiuso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPreGaraChiuso.Size = New System.Drawing.Size(251, 25)
        Me.OptPreGaraChiuso.TabIndex = 14
        Me.OptPreGaraChiuso.TabStop = True
        Me.OptPreGaraChiuso.Text = "Pre - Gara Chiuso"
        Me.OptPreGaraChiuso.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(31, 144)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(96, 25)
        Me.CmdOk.TabIndex = 8
        Me.CmdOk.Text = "&Ok"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(159, 144)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnulla.Size = New System.Drawing.Size(96, 25)
        Me.CmdAnnulla.TabIndex = 7
        Me.CmdAnnulla.Text = "&Annulla"
        Me.CmdAnnulla.UseVisualStyleBackColor = False
        '
        'OptPartenza
        '
        Me.OptPartenza.BackColor = System.Drawing.SystemColors.Control
        Me.OptPartenza.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPartenza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPartenza.Location = New System.Drawing.Point(16, 88)
        Me.OptPartenza.Name = "OptPartenza"
        Me.OptPartenza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPartenza.Size = New System.Drawing.Size(251, 25)
        Me.OptPartenza.TabIndex = 2
        Me.OptPartenza.TabStop = True
        Me.OptPartenza.Text = "Partenza"
        Me.OptPartenza.UseVisualStyleBackColor = False
        '
        'OptGaraChiusa
        '
        Me.OptGaraChiusa.BackColor = System.Drawing.SystemColors.Control
        Me.OptGaraChiusa.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptGaraChiusa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptGaraChiusa.Location = New System.Drawing.Point(16, 112)
        Me.OptGaraChiusa.Name = "OptGaraChiusa"
        Me.OptGaraChiusa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptGaraChiusa.Size = New System.Drawing.Size(251, 25)
        Me.OptGaraChiusa.TabIndex = 3
        Me.OptGaraChiusa.TabStop = True
        Me.OptGaraChiusa.Text = "Gara Chiusa"
        Me.OptGaraChiusa.UseVisualStyleBackColor = False
        '
        'OptPregara
        '
        Me.OptPregara.BackColor = System.Drawing.SystemColors.Control
        Me.OptPregara.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPregara.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPregara.Location = New System.Drawing.Point(16, 40)
        Me.OptPregara.Name = "OptPregara"
        Me.OptPregara.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPregara.Size = New System.Drawing.Size(251, 25)
        Me.OptPregara.TabIndex = 1
        Me.OptPregara.TabStop = True
        Me.OptPregara.Text = "Pre - Gara"
        Me.OptPregara.UseVisualStyleBackColor = False
        '
        'TabChiusura
        '
        Me.TabChiusura.Controls.Add(Me.CartellaChiusura)
        Me.TabChiusura.Location = New System.Drawing.Point(4, 22)
        Me.TabChiusura.Name = "TabChiusura"
        Me.TabChiusura.Padding = New System.Windows.Forms.Padding(3)
        Me.TabChiusura.Size = New System.Drawing.Size(301, 188)
        Me.TabChiusura.TabIndex = 1
        Me.TabChiusura.Text = "Forza chiusura"
        Me.TabChiusura.UseVisualStyleBackColor = True
        '
        'CartellaChiusura
        '
        Me.CartellaChiusura.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaChiusura.Controls.Add(Me.cmdNP)
        Me.CartellaChiusura.Controls.Add(Me.optNP)
        Me.CartellaChiusura.Controls.Add(Me.CmdChiusuraAnnulla)
        Me.CartellaChiusura.Controls.Add(Me.CmdOkChiusura)
        Me.CartellaChiusura.Controls.Add(Me.CmdDIS)
        Me.CartellaChiusura.Controls.Add(Me.CmdFTM)
        Me.CartellaChiusura.Controls.Add(Me.OptDIS)
        Me.CartellaChiusura.Controls.Add(Me.OptFTM)
        Me.CartellaChiusura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaChiusura.Location = New System.Drawing.Point(6, 6)
        Me.CartellaChiusura.Name = "CartellaChiusura"
        Me.CartellaChiusura.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaChiusura.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaChiusura.Size = New System.Drawing.Size(289, 177)
        Me.CartellaChiusura.TabIndex = 5
        Me.CartellaChiusura.TabStop = False
        '
        'cmdNP
        '
        Me.cmdNP.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNP.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNP.Location = New System.Drawing.Point(261, 86)
        Me.cmdNP.Name = "cmdNP"
        Me.cmdNP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNP.Size = New System.Drawing.Size(25, 25)
        Me.cmdNP.TabIndex = 15
        Me.cmdNP.Text = "&?"
        Me.cmdNP.UseVisualStyleBackColor = False
        '
        'optNP
        '
        Me.optNP.BackColor = System.Drawing.SystemColors.Control
        Me.optNP.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNP.Location = New System.Drawing.Point(16, 87)
        Me.optNP.Name = "optNP"
        Me.optNP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNP.Size = New System.Drawing.Size(239, 25)
        Me.optNP.TabIndex = 14
        Me.optNP.TabStop = True
        Me.optNP.Text = "NP - Non Partito"
        Me.optNP.UseVisualStyleBackColor = False
        '
        'CmdChiusuraAnnulla
        '
        Me.CmdChiusuraAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdChiusuraAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdChiusuraAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdChiusuraAnnulla.Location = New System.Drawing.Point(159, 144)
        Me.CmdChiusuraAnnulla.Name = "CmdChiusuraAnnulla"
        Me.CmdChiusuraAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdChiusuraAnnulla.Size = New System.Drawing.Size(96, 25)
        Me.CmdChiusuraAnnulla.TabIndex = 13
        Me.CmdChiusuraAnnulla.Text = "&Annulla"
        Me.CmdChiusuraAnnulla.UseVisualStyleBackColor = False
        '
        'CmdOkChiusura
        '
        Me.CmdOkChiusura.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOkChiusura.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOkChiusura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOkChiusura.Location = New System.Drawing.Point(31, 144)
        Me.CmdOkChiusura.Name = "CmdOkChiusura"
        Me.CmdOkChiusura.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOkChiusura.Size = New System.Drawing.Size(96, 25)
        Me.CmdOkChiusura.TabIndex = 12
        Me.CmdOkChiusura.Text = "&Ok"
        Me.CmdOkChiusura.UseVisualStyleBackColor = False
        '
        'CmdDIS
        '
        Me.CmdDIS.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDIS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDIS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDIS.Location = New System.Drawing.Point(261, 55)
        Me.CmdDIS.Name = "CmdDIS"
        Me.CmdDIS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDIS.Size = New System.Drawing.Size(25, 25)
        Me.CmdDIS.TabIndex = 11
        Me.CmdDIS.Text = "&?"
        Me.CmdDIS.UseVisualStyleBackColor = False
        '
        'CmdFTM
        '
        Me.CmdFTM.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFTM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFTM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFTM.Location = New System.Drawing.Point(261, 24)
        Me.CmdFTM.Name = "CmdFTM"
        Me.CmdFTM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdFTM.Size = New System.Drawing.Size(25, 25)
        Me.CmdFTM.TabIndex = 10
        Me.CmdFTM.Text = "&?"
        Me.CmdFTM.UseVisualStyleBackColor = False
        '
        'OptDIS
        '
        Me.OptDIS.BackColor = System.Drawing.SystemColors.Control
        Me.OptDIS.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptDIS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptDIS.Location = New System.Drawing.Point(16, 56)
        Me.OptDIS.Name = "OptDIS"
        Me.OptDIS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptDIS.Size = New System.Drawing.Size(239, 25)
        Me.OptDIS.TabIndex = 9
        Me.OptDIS.TabStop = True
        Me.OptDIS.Text = "DI - Disperso"
        Me.OptDIS.UseVisualStyleBackColor = False
        '
        'OptFTM
        '
        Me.OptFTM.BackColor = System.Drawing.SystemColors.Control
        Me.OptFTM.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptFTM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptFTM.Location = New System.Drawing.Point(16, 18)
        Me.OptFTM.Name = "OptFTM"
        Me.OptFTM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptFTM.Size = New System.Drawing.Size(239, 37)
        Me.OptFTM.TabIndex = 5
        Me.OptFTM.TabStop = True
        Me.OptFTM.Text = "FT - Fuori Tempo Massimo"
        Me.OptFTM.UseVisualStyleBackColor = False
        '
        'FrmOpzioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(311, 221)
        Me.Controls.Add(Me.Cartella)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOpzioni"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opzioni Gara"
        Me.Cartella.ResumeLayout(False)
        Me.TabStato.ResumeLayout(False)
        Me.CartellaStatoGara.ResumeLayout(False)
        Me.TabChiusura.ResumeLayout(False)
        Me.CartellaChiusura.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cartella As System.Windows.Forms.TabControl
    Friend WithEvents TabStato As System.Windows.Forms.TabPage
    Friend WithEvents TabChiusura As System.Windows.Forms.TabPage
    Public WithEvents CartellaStatoGara As System.Windows.Forms.GroupBox
    Public WithEvents OptInserimento As System.Windows.Forms.RadioButton
    Public WithEvents OptPreGaraChiuso As System.Windows.Forms.RadioButton
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents OptPartenza As System.Windows.Forms.RadioButton
    Public WithEvents OptGaraChiusa As System.Windows.Forms.RadioButton
    Public WithEvents OptPregara As System.Windows.Forms.RadioButton
    Public WithEvents CartellaChiusura As System.Windows.Forms.GroupBox
    Public WithEvents CmdChiusuraAnnulla As System.Windows.Forms.Button
    Public WithEvents CmdOkChiusura As System.Windows.Forms.Button
    Public WithEvents CmdDIS As System.Windows.Forms.Button
    Public WithEvents CmdFTM As System.Windows.Forms.Button
    Public WithEvents OptDIS As System.Windows.Forms.RadioButton
    Public WithEvents OptFTM As System.Windows.Forms.RadioButton
    Public WithEvents cmdNP As System.Windows.Forms.Button
    Public WithEvents optNP As System.Windows.Forms.RadioButton
End Class
