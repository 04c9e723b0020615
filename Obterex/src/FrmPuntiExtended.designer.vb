<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPuntiExtended
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ChkTempoLimite As System.Windows.Forms.CheckBox
    Public WithEvents TxtPenalita As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents LblPenalita As System.Windows.Forms.Label
    Public WithEvents CartellaLimite As System.Windows.Forms.GroupBox
    Public WithEvents CmdMancanti As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents CmdCambioCodice As System.Windows.Forms.Button
    Public WithEvents CmbPercorsi As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPuntiExtended))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblPenalita = New System.Windows.Forms.Label()
        Me.cmdLimiti = New System.Windows.Forms.Button()
        Me.ChkTempoLimite = New System.Windows.Forms.CheckBox()
        Me.CartellaLimite = New System.Windows.Forms.GroupBox()
        Me.txtTempoLimite = New System.Windows.Forms.TextBox()
        Me.TxtPenalita = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmdMancanti = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdCambioCodice = New System.Windows.Forms.Button()
        Me.CmbPercorsi = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GridPunti = New SourceGrid.DataGrid()
        Me.cmdCancella = New System.Windows.Forms.Button()
        Me.cmdNuova = New System.Windows.Forms.Button()
        Me.cmdStartFinish = New System.Windows.Forms.Button()
        Me.CartellaLimite.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblPenalita
        '
        Me.LblPenalita.BackColor = System.Drawing.SystemColors.Control
        Me.LblPenalita.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPenalita.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPenalita.Location = New System.Drawing.Point(5, 41)
        Me.LblPenalita.Name = "LblPenalita"
        Me.LblPenalita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPenalita.Size = New System.Drawing.Size(101, 19)
        Me.LblPenalita.TabIndex = 145
        Me.LblPenalita.Text = "Punti Penalità"
        Me.ToolTip1.SetToolTip(Me.LblPenalita, "Punti di penalità per ogni minuto oltre il tempo limite")
        '
        'cmdLimiti
        '
        Me.cmdLimiti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLimiti.Location = New System.Drawing.Point(290, 378)
        Me.cmdLimiti.Name = "cmdLimiti"
        Me.cmdLimiti.Size = New System.Drawing.Size(41, 35)
        Me.cmdLimiti.TabIndex = 129
        Me.cmdLimiti.Text = "?"
        Me.ToolTip1.SetToolTip(Me.cmdLimiti, "Limiti CalleRo")
        Me.cmdLimiti.UseVisualStyleBackColor = False
        '
        'ChkTempoLimite
        '
        Me.ChkTempoLimite.BackColor = System.Drawing.SystemColors.Control
        Me.ChkTempoLimite.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkTempoLimite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkTempoLimite.Location = New System.Drawing.Point(71, 49)
        Me.ChkTempoLimite.Name = "ChkTempoLimite"
        Me.ChkTempoLimite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkTempoLimite.Size = New System.Drawing.Size(149, 25)
        Me.ChkTempoLimite.TabIndex = 148
        Me.ChkTempoLimite.Text = "Utilizza Tempo Limite"
        Me.ChkTempoLimite.UseVisualStyleBackColor = False
        '
        'CartellaLimite
        '
        Me.CartellaLimite.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaLimite.Controls.Add(Me.txtTempoLimite)
        Me.CartellaLimite.Controls.Add(Me.TxtPenalita)
        Me.CartellaLimite.Controls.Add(Me.Label3)
        Me.CartellaLimite.Controls.Add(Me.LblPenalita)
        Me.CartellaLimite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaLimite.Location = New System.Drawing.Point(264, 12)
        Me.CartellaLimite.Name = "CartellaLimite"
        Me.CartellaLimite.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaLimite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaLimite.Size = New System.Drawing.Size(161, 73)
        Me.CartellaLimite.TabIndex = 143
        Me.CartellaLimite.TabStop = False
        '
        'txtTempoLimite
        '
        Me.txtTempoLimite.Location = New System.Drawing.Point(86, 16)
        Me.txtTempoLimite.Name = "txtTempoLimite"
        Me.txtTempoLimite.Size = New System.Drawing.Size(66, 20)
        Me.txtTempoLimite.TabIndex = 147
        '
        'TxtPenalita
        '
        Me.TxtPenalita.AcceptsReturn = True
        Me.TxtPenalita.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPenalita.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPenalita.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPenalita.Location = New System.Drawing.Point(112, 40)
        Me.TxtPenalita.MaxLength = 0
        Me.TxtPenalita.Name = "TxtPenalita"
        Me.TxtPenalita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPenalita.Size = New System.Drawing.Size(41, 20)
        Me.TxtPenalita.TabIndex = 144
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 25)
        Me.Label3.TabIndex = 146
        Me.Label3.Text = "Tempo Limite"
        '
        'CmdMancanti
        '
        Me.CmdMancanti.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdMancanti.BackColor = System.Drawing.SystemColors.Control
        Me.CmdMancanti.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdMancanti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdMancanti.Location = New System.Drawing.Point(98, 378)
        Me.CmdMancanti.Name = "CmdMancanti"
        Me.CmdMancanti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdMancanti.Size = New System.Drawing.Size(89, 35)
        Me.CmdMancanti.TabIndex = 127
        Me.CmdMancanti.Text = "Stazioni Non &Funzionanti"
        Me.CmdMancanti.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(386, 378)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(89, 35)
        Me.CmdOk.TabIndex = 130
        Me.CmdOk.Text = "&Esci"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'CmdCambioCodice
        '
        Me.CmdCambioCodice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdCambioCodice.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCambioCodice.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCambioCodice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCambioCodice.Location = New System.Drawing.Point(2, 378)
        Me.CmdCambioCodice.Name = "CmdCambioCodice"
        Me.CmdCambioCodice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCambioCodice.Size = New System.Drawing.Size(89, 35)
        Me.CmdCambioCodice.TabIndex = 126
        Me.CmdCambioCodice.Text = "&Cambio Codice"
        Me.CmdCambioCodice.UseVisualStyleBackColor = False
        '
        'CmbPercorsi
        '
        Me.CmbPercorsi.BackColor = System.Drawing.SystemColors.Window
        Me.CmbPercorsi.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbPercorsi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPercorsi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPercorsi.Location = New System.Drawing.Point(71, 21)
        Me.CmbPercorsi.Name = "CmbPercorsi"
        Me.CmbPercorsi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbPercorsi.Size = New System.Drawing.Size(155, 21)
        Me.CmbPercorsi.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Percorso"
        '
        'GridPunti
        '
        Me.GridPunti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridPunti.DeleteQuestionMessage = "Are you sure to delete all the selected rows?"
        Me.GridPunti.EnableSort = False
        Me.GridPunti.FixedRows = 1
        Me.GridPunti.Location = New System.Drawing.Point(43, 87)
        Me.GridPunti.MinimumSize = New System.Drawing.Size(274, 274)
        Me.GridPunti.Name = "GridPunti"
        Me.GridPunti.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.GridPunti.Size = New System.Drawing.Size(432, 285)
        Me.GridPunti.TabIndex = 150
        Me.GridPunti.TabStop = True
        Me.GridPunti.ToolTipText = ""
        '
        'cmdCancella
        '
        Me.cmdCancella.Image = CType(resources.GetObject("cmdCancella.Image"), System.Drawing.Image)
        Me.cmdCancella.Location = New System.Drawing.Point(9, 121)
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Size = New System.Drawing.Size(28, 28)
        Me.cmdCancella.TabIndex = 152
        Me.cmdCancella.UseVisualStyleBackColor = True
        '
        'cmdNuova
        '
        Me.cmdNuova.Image = CType(resources.GetObject("cmdNuova.Image"), System.Drawing.Image)
        Me.cmdNuova.Location = New System.Drawing.Point(9, 87)
        Me.cmdNuova.Name = "cmdNuova"
        Me.cmdNuova.Size = New System.Drawing.Size(28, 28)
        Me.cmdNuova.TabIndex = 151
        Me.cmdNuova.UseVisualStyleBackColor = True
        '
        'cmdStartFinish
        '
        Me.cmdStartFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStartFinish.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartFinish.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStartFinish.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartFinish.Location = New System.Drawing.Point(193, 378)
        Me.cmdStartFinish.Name = "cmdStartFinish"
        Me.cmdStartFinish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStartFinish.Size = New System.Drawing.Size(89, 35)
        Me.cmdStartFinish.TabIndex = 128
        Me.cmdStartFinish.Text = "Start - Finish"
        Me.cmdStartFinish.UseVisualStyleBackColor = False
        '
        'FrmPuntiExtended
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(483, 416)
        Me.Controls.Add(Me.cmdStartFinish)
        Me.Controls.Add(Me.cmdLimiti)
        Me.Controls.Add(Me.cmdCancella)
        Me.Controls.Add(Me.cmdNuova)
        Me.Controls.Add(Me.GridPunti)
        Me.Controls.Add(Me.ChkTempoLimite)
        Me.Controls.Add(Me.CartellaLimite)
        Me.Controls.Add(Me.CmdMancanti)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdCambioCodice)
        Me.Controls.Add(Me.CmbPercorsi)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(489, 444)
        Me.Name = "FrmPuntiExtended"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sequenza Punti - Codici Stazioni Sportident"
        Me.CartellaLimite.ResumeLayout(False)
        Me.CartellaLimite.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtTempoLimite As System.Windows.Forms.TextBox
    Friend WithEvents GridPunti As SourceGrid.DataGrid
    Friend WithEvents cmdCancella As System.Windows.Forms.Button
    Friend WithEvents cmdNuova As System.Windows.Forms.Button
    Friend WithEvents cmdLimiti As System.Windows.Forms.Button
    Public WithEvents cmdStartFinish As System.Windows.Forms.Button
End Class
