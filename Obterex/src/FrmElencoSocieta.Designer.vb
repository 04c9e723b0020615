<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmElencoSocieta
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
    Public WithEvents cmdMinuscolo As System.Windows.Forms.Button
    Public WithEvents cmdMaiuscolo As System.Windows.Forms.Button
    Public WithEvents cmdEliminaTutto As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents cmdControllo As System.Windows.Forms.Button
    Public WithEvents cmdSostituisci As System.Windows.Forms.Button
    Public WithEvents CmdAggiungi As System.Windows.Forms.Button
    Public WithEvents CmdImportaExcel As System.Windows.Forms.Button
    Public WithEvents CmdImporta As System.Windows.Forms.Button
    Public WithEvents CmdEsci As System.Windows.Forms.Button
    Public WithEvents CmdElimina As System.Windows.Forms.Button
    Public WithEvents Barra As System.Windows.Forms.ProgressBar
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmElencoSocieta))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdMinuscolo = New System.Windows.Forms.Button
		Me.cmdMaiuscolo = New System.Windows.Forms.Button
		Me.cmdEliminaTutto = New System.Windows.Forms.Button
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.cmdControllo = New System.Windows.Forms.Button
		Me.cmdSostituisci = New System.Windows.Forms.Button
		Me.CmdAggiungi = New System.Windows.Forms.Button
		Me.CmdImportaExcel = New System.Windows.Forms.Button
		Me.CmdImporta = New System.Windows.Forms.Button
		Me.CmdEsci = New System.Windows.Forms.Button
		Me.CmdElimina = New System.Windows.Forms.Button
		Me.Barra = New System.Windows.Forms.ProgressBar
		Me.tabControlSheets = New System.Windows.Forms.TabControl
		Me.tabPage1 = New System.Windows.Forms.TabPage
		Me.tabPage2 = New System.Windows.Forms.TabPage
		Me.ImageList = New System.Windows.Forms.ImageList(components)
		Me.cmdInternet = New System.Windows.Forms.Button
		Me.CmdImportaIOF30 = New System.Windows.Forms.Button
		Me.cmdAggiungiLista = New System.Windows.Forms.Button
		Me.cmdEliminaLista = New System.Windows.Forms.Button
		Me.tabControlSheets.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdMinuscolo
		'
		Me.cmdMinuscolo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMinuscolo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMinuscolo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMinuscolo.Location = New System.Drawing.Point(304, 72)
		Me.cmdMinuscolo.Name = "cmdMinuscolo"
		Me.cmdMinuscolo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMinuscolo.Size = New System.Drawing.Size(97, 25)
		Me.cmdMinuscolo.TabIndex = 4
		Me.cmdMinuscolo.Text = "Tutto Minuscolo"
		Me.cmdMinuscolo.UseVisualStyleBackColor = False
		'
		'cmdMaiuscolo
		'
		Me.cmdMaiuscolo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMaiuscolo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMaiuscolo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMaiuscolo.Location = New System.Drawing.Point(304, 40)
		Me.cmdMaiuscolo.Name = "cmdMaiuscolo"
		Me.cmdMaiuscolo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMaiuscolo.Size = New System.Drawing.Size(97, 25)
		Me.cmdMaiuscolo.TabIndex = 3
		Me.cmdMaiuscolo.Text = "Tutto Maiuscolo"
		Me.cmdMaiuscolo.UseVisualStyleBackColor = False
		'
		'cmdEliminaTutto
		'
		Me.cmdEliminaTutto.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEliminaTutto.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEliminaTutto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEliminaTutto.Location = New System.Drawing.Point(304, 200)
		Me.cmdEliminaTutto.Name = "cmdEliminaTutto"
		Me.cmdEliminaTutto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEliminaTutto.Size = New System.Drawing.Size(97, 25)
		Me.cmdEliminaTutto.TabIndex = 8
		Me.cmdEliminaTutto.Text = "Elimina Tutto"
		Me.cmdEliminaTutto.UseVisualStyleBackColor = False
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.Color.FromARGB(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Enabled = False
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(304, 394)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(97, 20)
		Me.Text1.TabIndex = 14
		Me.Text1.Text = "Codice duplicato"
		Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cmdControllo
		'
		Me.cmdControllo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdControllo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdControllo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdControllo.Location = New System.Drawing.Point(304, 8)
		Me.cmdControllo.Name = "cmdControllo"
		Me.cmdControllo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdControllo.Size = New System.Drawing.Size(97, 25)
		Me.cmdControllo.TabIndex = 2
		Me.cmdControllo.Text = "Controllo"
		Me.cmdControllo.UseVisualStyleBackColor = False
		'
		'cmdSostituisci
		'
		Me.cmdSostituisci.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSostituisci.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSostituisci.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSostituisci.Location = New System.Drawing.Point(304, 104)
		Me.cmdSostituisci.Name = "cmdSostituisci"
		Me.cmdSostituisci.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSostituisci.Size = New System.Drawing.Size(97, 25)
		Me.cmdSostituisci.TabIndex = 5
		Me.cmdSostituisci.Text = "Sostituisci"
		Me.cmdSostituisci.UseVisualStyleBackColor = False
		'
		'CmdAggiungi
		'
		Me.CmdAggiungi.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAggiungi.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAggiungi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAggiungi.Location = New System.Drawing.Point(304, 136)
		Me.CmdAggiungi.Name = "CmdAggiungi"
		Me.CmdAggiungi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAggiungi.Size = New System.Drawing.Size(97, 25)
		Me.CmdAggiungi.TabIndex = 6
		Me.CmdAggiungi.Text = "&Aggiungi Soc."
		Me.CmdAggiungi.UseVisualStyleBackColor = False
		'
		'CmdImportaExcel
		'
		Me.CmdImportaExcel.BackColor = System.Drawing.SystemColors.Control
		Me.CmdImportaExcel.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdImportaExcel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdImportaExcel.Location = New System.Drawing.Point(304, 232)
		Me.CmdImportaExcel.Name = "CmdImportaExcel"
		Me.CmdImportaExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdImportaExcel.Size = New System.Drawing.Size(97, 25)
		Me.CmdImportaExcel.TabIndex = 9
		Me.CmdImportaExcel.Text = "Importa da Excel"
		Me.CmdImportaExcel.UseVisualStyleBackColor = False
		'
		'CmdImporta
		'
		Me.CmdImporta.BackColor = System.Drawing.SystemColors.Control
		Me.CmdImporta.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdImporta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdImporta.Location = New System.Drawing.Point(304, 264)
		Me.CmdImporta.Name = "CmdImporta"
		Me.CmdImporta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdImporta.Size = New System.Drawing.Size(97, 25)
		Me.CmdImporta.TabIndex = 10
		Me.CmdImporta.Text = "Imp. da Origare"
		Me.CmdImporta.UseVisualStyleBackColor = False
		'
		'CmdEsci
		'
		Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
		Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdEsci.Location = New System.Drawing.Point(304, 362)
		Me.CmdEsci.Name = "CmdEsci"
		Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdEsci.Size = New System.Drawing.Size(97, 25)
		Me.CmdEsci.TabIndex = 13
		Me.CmdEsci.Text = "&Esci"
		Me.CmdEsci.UseVisualStyleBackColor = False
		'
		'CmdElimina
		'
		Me.CmdElimina.BackColor = System.Drawing.SystemColors.Control
		Me.CmdElimina.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdElimina.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdElimina.Location = New System.Drawing.Point(304, 168)
		Me.CmdElimina.Name = "CmdElimina"
		Me.CmdElimina.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdElimina.Size = New System.Drawing.Size(97, 25)
		Me.CmdElimina.TabIndex = 7
		Me.CmdElimina.Text = "&Elimina Soc."
		Me.CmdElimina.UseVisualStyleBackColor = False
		'
		'Barra
		'
		Me.Barra.Location = New System.Drawing.Point(1, 415)
		Me.Barra.Name = "Barra"
		Me.Barra.Size = New System.Drawing.Size(297, 10)
		Me.Barra.TabIndex = 15
		Me.Barra.Visible = False
		'
		'tabControlSheets
		'
		Me.tabControlSheets.Controls.Add(Me.tabPage1)
		Me.tabControlSheets.Controls.Add(Me.tabPage2)
		Me.tabControlSheets.ImageList = Me.ImageList
		Me.tabControlSheets.Location = New System.Drawing.Point(8, 8)
		Me.tabControlSheets.Name = "tabControlSheets"
		Me.tabControlSheets.SelectedIndex = 0
		Me.tabControlSheets.Size = New System.Drawing.Size(290, 383)
		Me.tabControlSheets.TabIndex = 27
		'
		'tabPage1
		'
		Me.tabPage1.Location = New System.Drawing.Point(4, 23)
		Me.tabPage1.Name = "tabPage1"
		Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.tabPage1.Size = New System.Drawing.Size(282, 356)
		Me.tabPage1.TabIndex = 0
		Me.tabPage1.Text = "tabPage1"
		Me.tabPage1.UseVisualStyleBackColor = True
		'
		'tabPage2
		'
		Me.tabPage2.Location = New System.Drawing.Point(4, 23)
		Me.tabPage2.Name = "tabPage2"
		Me.tabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.tabPage2.Size = New System.Drawing.Size(282, 356)
		Me.tabPage2.TabIndex = 1
		Me.tabPage2.Text = "tabPage2"
		Me.tabPage2.UseVisualStyleBackColor = True
		'
		'ImageList
		'
		Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
		Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
		Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
		'
		'cmdInternet
		'
		Me.cmdInternet.BackColor = System.Drawing.SystemColors.Control
		Me.cmdInternet.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdInternet.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdInternet.Location = New System.Drawing.Point(304, 326)
		Me.cmdInternet.Name = "cmdInternet"
		Me.cmdInternet.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdInternet.Size = New System.Drawing.Size(97, 25)
		Me.cmdInternet.TabIndex = 12
		Me.cmdInternet.Text = "Imp. da Internet"
		Me.cmdInternet.UseVisualStyleBackColor = False
		'
		'CmdImportaIOF30
		'
		Me.CmdImportaIOF30.BackColor = System.Drawing.SystemColors.Control
		Me.CmdImportaIOF30.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdImportaIOF30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdImportaIOF30.Location = New System.Drawing.Point(304, 295)
		Me.CmdImportaIOF30.Name = "CmdImportaIOF30"
		Me.CmdImportaIOF30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdImportaIOF30.Size = New System.Drawing.Size(97, 25)
		Me.CmdImportaIOF30.TabIndex = 11
		Me.CmdImportaIOF30.Text = "Imp. da IOF 3.0"
		Me.CmdImportaIOF30.UseVisualStyleBackColor = False
		'
		'cmdAggiungiLista
		'
		Me.cmdAggiungiLista.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAggiungiLista.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAggiungiLista.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAggiungiLista.Location = New System.Drawing.Point(8, 392)
		Me.cmdAggiungiLista.Name = "cmdAggiungiLista"
		Me.cmdAggiungiLista.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAggiungiLista.Size = New System.Drawing.Size(93, 21)
		Me.cmdAggiungiLista.TabIndex = 28
		Me.cmdAggiungiLista.Text = "Aggiungi Lista"
		Me.cmdAggiungiLista.UseVisualStyleBackColor = False
		'
		'cmdEliminaLista
		'
		Me.cmdEliminaLista.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEliminaLista.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEliminaLista.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEliminaLista.Location = New System.Drawing.Point(107, 392)
		Me.cmdEliminaLista.Name = "cmdEliminaLista"
		Me.cmdEliminaLista.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEliminaLista.Size = New System.Drawing.Size(93, 21)
		Me.cmdEliminaLista.TabIndex = 29
		Me.cmdEliminaLista.Text = "Elimina Lista"
		Me.cmdEliminaLista.UseVisualStyleBackColor = False
		'
		'FrmElencoSocieta
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(409, 426)
		Me.Controls.Add(Me.cmdEliminaLista)
		Me.Controls.Add(Me.cmdAggiungiLista)
		Me.Controls.Add(Me.CmdImportaIOF30)
		Me.Controls.Add(Me.cmdInternet)
		Me.Controls.Add(Me.tabControlSheets)
		Me.Controls.Add(Me.cmdMinuscolo)
		Me.Controls.Add(Me.cmdMaiuscolo)
		Me.Controls.Add(Me.cmdEliminaTutto)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.cmdControllo)
		Me.Controls.Add(Me.cmdSostituisci)
		Me.Controls.Add(Me.CmdAggiungi)
		Me.Controls.Add(Me.CmdImportaExcel)
		Me.Controls.Add(Me.CmdImporta)
		Me.Controls.Add(Me.CmdEsci)
		Me.Controls.Add(Me.CmdElimina)
		Me.Controls.Add(Me.Barra)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmElencoSocieta"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Gestione Elenco Società"
		Me.tabControlSheets.ResumeLayout(false)
		Me.ResumeLayout(false)
		Me.PerformLayout

End Sub

    Private WithEvents tabControlSheets As System.Windows.Forms.TabControl
    Private WithEvents tabPage1 As System.Windows.Forms.TabPage
    Private WithEvents tabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdInternet As System.Windows.Forms.Button
    Public WithEvents CmdImportaIOF30 As System.Windows.Forms.Button
    Public WithEvents cmdAggiungiLista As System.Windows.Forms.Button
    Public WithEvents cmdEliminaLista As System.Windows.Forms.Button
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
#End Region
End Class
