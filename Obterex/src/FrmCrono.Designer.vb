<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmCrono
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents TimerCrono As System.Windows.Forms.Timer
	Public WithEvents CmdStart As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCrono))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerCrono = New System.Windows.Forms.Timer(Me.components)
        Me.CmdStart = New System.Windows.Forms.Button
        Me.chkShowInfo = New System.Windows.Forms.CheckBox
        Me.chkShowWarning = New System.Windows.Forms.CheckBox
        Me.chkShowError = New System.Windows.Forms.CheckBox
        Me.cmdCancellaTutto = New System.Windows.Forms.Button
        Me.cmdRicaricaTutto = New System.Windows.Forms.Button
        Me.CmdStop = New System.Windows.Forms.Button
        Me.CmbTempo = New System.Windows.Forms.ComboBox
        Me.CmdEsci = New System.Windows.Forms.Button
        Me.LblStato = New System.Windows.Forms.Label
        Me.LblTempo = New System.Windows.Forms.Label
        Me.CmdImposta = New System.Windows.Forms.Button
        Me.TxtPercorso = New System.Windows.Forms.TextBox
        Me.Griglia = New System.Windows.Forms.DataGridView
        Me.colErrore = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIcona = New System.Windows.Forms.DataGridViewImageColumn
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMessaggio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdFlash = New System.Windows.Forms.Button
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimerCrono
        '
        Me.TimerCrono.Interval = 30000
        '
        'CmdStart
        '
        Me.CmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStart.Location = New System.Drawing.Point(245, 387)
        Me.CmdStart.Name = "CmdStart"
        Me.CmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStart.Size = New System.Drawing.Size(73, 25)
        Me.CmdStart.TabIndex = 32
        Me.CmdStart.Text = "&Start"
        Me.CmdStart.UseVisualStyleBackColor = False
        '
        'chkShowInfo
        '
        Me.chkShowInfo.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkShowInfo.Checked = True
        Me.chkShowInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowInfo.Image = CType(resources.GetObject("chkShowInfo.Image"), System.Drawing.Image)
        Me.chkShowInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkShowInfo.Location = New System.Drawing.Point(206, 33)
        Me.chkShowInfo.Name = "chkShowInfo"
        Me.chkShowInfo.Size = New System.Drawing.Size(92, 28)
        Me.chkShowInfo.TabIndex = 5
        Me.chkShowInfo.Text = "0 Info"
        Me.chkShowInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowInfo.UseVisualStyleBackColor = True
        '
        'chkShowWarning
        '
        Me.chkShowWarning.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkShowWarning.Checked = True
        Me.chkShowWarning.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowWarning.Image = CType(resources.GetObject("chkShowWarning.Image"), System.Drawing.Image)
        Me.chkShowWarning.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkShowWarning.Location = New System.Drawing.Point(108, 33)
        Me.chkShowWarning.Name = "chkShowWarning"
        Me.chkShowWarning.Size = New System.Drawing.Size(92, 28)
        Me.chkShowWarning.TabIndex = 4
        Me.chkShowWarning.Text = "0 Controllo"
        Me.chkShowWarning.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowWarning.UseVisualStyleBackColor = True
        '
        'chkShowError
        '
        Me.chkShowError.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkShowError.Checked = True
        Me.chkShowError.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowError.Image = CType(resources.GetObject("chkShowError.Image"), System.Drawing.Image)
        Me.chkShowError.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkShowError.Location = New System.Drawing.Point(10, 33)
        Me.chkShowError.Name = "chkShowError"
        Me.chkShowError.Size = New System.Drawing.Size(92, 28)
        Me.chkShowError.TabIndex = 3
        Me.chkShowError.Text = "0 Errori"
        Me.chkShowError.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowError.UseVisualStyleBackColor = True
        '
        'cmdCancellaTutto
        '
        Me.cmdCancellaTutto.Location = New System.Drawing.Point(304, 33)
        Me.cmdCancellaTutto.Name = "cmdCancellaTutto"
        Me.cmdCancellaTutto.Size = New System.Drawing.Size(93, 28)
        Me.cmdCancellaTutto.TabIndex = 6
        Me.cmdCancellaTutto.Text = "Cancella Tutto"
        Me.cmdCancellaTutto.UseVisualStyleBackColor = True
        '
        'cmdRicaricaTutto
        '
        Me.cmdRicaricaTutto.Location = New System.Drawing.Point(303, 360)
        Me.cmdRicaricaTutto.Name = "cmdRicaricaTutto"
        Me.cmdRicaricaTutto.Size = New System.Drawing.Size(94, 24)
        Me.cmdRicaricaTutto.TabIndex = 21
        Me.cmdRicaricaTutto.Text = "Ricarica tutto"
        Me.cmdRicaricaTutto.UseVisualStyleBackColor = True
        '
        'CmdStop
        '
        Me.CmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStop.Location = New System.Drawing.Point(245, 387)
        Me.CmdStop.Name = "CmdStop"
        Me.CmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStop.Size = New System.Drawing.Size(73, 25)
        Me.CmdStop.TabIndex = 31
        Me.CmdStop.Text = "&Stop"
        Me.CmdStop.UseVisualStyleBackColor = False
        Me.CmdStop.Visible = False
        '
        'CmbTempo
        '
        Me.CmbTempo.BackColor = System.Drawing.SystemColors.Window
        Me.CmbTempo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTempo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTempo.Location = New System.Drawing.Point(121, 388)
        Me.CmbTempo.Name = "CmbTempo"
        Me.CmbTempo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTempo.Size = New System.Drawing.Size(69, 21)
        Me.CmbTempo.TabIndex = 30
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(324, 387)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(73, 25)
        Me.CmdEsci.TabIndex = 40
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'LblStato
        '
        Me.LblStato.BackColor = System.Drawing.SystemColors.Control
        Me.LblStato.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblStato.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblStato.Location = New System.Drawing.Point(5, 360)
        Me.LblStato.Name = "LblStato"
        Me.LblStato.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblStato.Size = New System.Drawing.Size(292, 24)
        Me.LblStato.TabIndex = 17
        Me.LblStato.Text = "Stato: Ultimo Caricamento  29/04/2004 15 :20"
        '
        'LblTempo
        '
        Me.LblTempo.BackColor = System.Drawing.SystemColors.Control
        Me.LblTempo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTempo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTempo.Location = New System.Drawing.Point(5, 391)
        Me.LblTempo.Name = "LblTempo"
        Me.LblTempo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTempo.Size = New System.Drawing.Size(158, 18)
        Me.LblTempo.TabIndex = 16
        Me.LblTempo.Text = "Tempo Caricamento"
        '
        'CmdImposta
        '
        Me.CmdImposta.BackColor = System.Drawing.SystemColors.Control
        Me.CmdImposta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdImposta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImposta.Location = New System.Drawing.Point(365, 2)
        Me.CmdImposta.Name = "CmdImposta"
        Me.CmdImposta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdImposta.Size = New System.Drawing.Size(32, 25)
        Me.CmdImposta.TabIndex = 2
        Me.CmdImposta.Text = "..."
        Me.CmdImposta.UseVisualStyleBackColor = False
        '
        'TxtPercorso
        '
        Me.TxtPercorso.AcceptsReturn = True
        Me.TxtPercorso.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPercorso.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPercorso.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPercorso.Location = New System.Drawing.Point(10, 5)
        Me.TxtPercorso.MaxLength = 0
        Me.TxtPercorso.Name = "TxtPercorso"
        Me.TxtPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPercorso.Size = New System.Drawing.Size(349, 20)
        Me.TxtPercorso.TabIndex = 1
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Griglia.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colErrore, Me.colIcona, Me.colData, Me.colMessaggio})
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.Location = New System.Drawing.Point(9, 67)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.Size = New System.Drawing.Size(385, 264)
        Me.Griglia.TabIndex = 7
        '
        'colErrore
        '
        Me.colErrore.HeaderText = ""
        Me.colErrore.Name = "colErrore"
        Me.colErrore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colErrore.Visible = False
        Me.colErrore.Width = 50
        '
        'colIcona
        '
        Me.colIcona.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colIcona.HeaderText = ""
        Me.colIcona.Name = "colIcona"
        Me.colIcona.Width = 5
        '
        'colData
        '
        Me.colData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colData.HeaderText = ""
        Me.colData.Name = "colData"
        Me.colData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colData.Width = 5
        '
        'colMessaggio
        '
        Me.colMessaggio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colMessaggio.HeaderText = "Messaggio"
        Me.colMessaggio.Name = "colMessaggio"
        Me.colMessaggio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMessaggio.Width = 64
        '
        'cmdFlash
        '
        Me.cmdFlash.Image = CType(resources.GetObject("cmdFlash.Image"), System.Drawing.Image)
        Me.cmdFlash.Location = New System.Drawing.Point(271, 360)
        Me.cmdFlash.Name = "cmdFlash"
        Me.cmdFlash.Size = New System.Drawing.Size(27, 23)
        Me.cmdFlash.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.cmdFlash, "Carica")
        Me.cmdFlash.UseVisualStyleBackColor = True
        '
        'FrmCrono
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(409, 420)
        Me.Controls.Add(Me.cmdFlash)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.CmdStop)
        Me.Controls.Add(Me.CmdImposta)
        Me.Controls.Add(Me.TxtPercorso)
        Me.Controls.Add(Me.CmbTempo)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.LblStato)
        Me.Controls.Add(Me.LblTempo)
        Me.Controls.Add(Me.cmdRicaricaTutto)
        Me.Controls.Add(Me.cmdCancellaTutto)
        Me.Controls.Add(Me.chkShowInfo)
        Me.Controls.Add(Me.chkShowWarning)
        Me.Controls.Add(Me.chkShowError)
        Me.Controls.Add(Me.CmdStart)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCrono"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importazione Automatica Crono"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkShowInfo As System.Windows.Forms.CheckBox
	Friend WithEvents chkShowWarning As System.Windows.Forms.CheckBox
	Friend WithEvents chkShowError As System.Windows.Forms.CheckBox
	Friend WithEvents cmdCancellaTutto As System.Windows.Forms.Button
	Friend WithEvents cmdRicaricaTutto As System.Windows.Forms.Button
	Public WithEvents CmdStop As System.Windows.Forms.Button
	Public WithEvents CmbTempo As System.Windows.Forms.ComboBox
	Public WithEvents CmdEsci As System.Windows.Forms.Button
	Public WithEvents LblStato As System.Windows.Forms.Label
	Public WithEvents LblTempo As System.Windows.Forms.Label
	Public WithEvents CmdImposta As System.Windows.Forms.Button
	Public WithEvents TxtPercorso As System.Windows.Forms.TextBox
	Friend WithEvents Griglia As System.Windows.Forms.DataGridView
	Friend WithEvents colErrore As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colIcona As System.Windows.Forms.DataGridViewImageColumn
	Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colMessaggio As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents cmdFlash As System.Windows.Forms.Button
#End Region
End Class
