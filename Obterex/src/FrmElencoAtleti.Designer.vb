<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmElencoAtleti
	Inherits System.Windows.Forms.Form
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmElencoAtleti))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdEliminaLista = New System.Windows.Forms.Button()
        Me.cmdAggiungiLista = New System.Windows.Forms.Button()
        Me.cmdImportaIOF30 = New System.Windows.Forms.Button()
        Me.cmdInternet = New System.Windows.Forms.Button()
        Me.cmdCancellaTutto = New System.Windows.Forms.Button()
        Me.CmdImportaOrigare = New System.Windows.Forms.Button()
        Me.CmdImportaExcel = New System.Windows.Forms.Button()
        Me.CmdElimina = New System.Windows.Forms.Button()
        Me.CmdAggiungi = New System.Windows.Forms.Button()
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.tabControlSheets = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabControlSheets.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdEliminaLista)
        Me.GroupBox1.Controls.Add(Me.cmdAggiungiLista)
        Me.GroupBox1.Controls.Add(Me.cmdImportaIOF30)
        Me.GroupBox1.Controls.Add(Me.cmdInternet)
        Me.GroupBox1.Controls.Add(Me.cmdCancellaTutto)
        Me.GroupBox1.Controls.Add(Me.CmdImportaOrigare)
        Me.GroupBox1.Controls.Add(Me.CmdImportaExcel)
        Me.GroupBox1.Controls.Add(Me.CmdElimina)
        Me.GroupBox1.Controls.Add(Me.CmdAggiungi)
        Me.GroupBox1.Controls.Add(Me.CmdEsci)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox1.Location = New System.Drawing.Point(564, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(113, 367)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        '
        'cmdEliminaLista
        '
        Me.cmdEliminaLista.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEliminaLista.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEliminaLista.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEliminaLista.Location = New System.Drawing.Point(6, 40)
        Me.cmdEliminaLista.Name = "cmdEliminaLista"
        Me.cmdEliminaLista.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEliminaLista.Size = New System.Drawing.Size(102, 26)
        Me.cmdEliminaLista.TabIndex = 2
        Me.cmdEliminaLista.Text = "Elimina Lista"
        Me.cmdEliminaLista.UseVisualStyleBackColor = False
        '
        'cmdAggiungiLista
        '
        Me.cmdAggiungiLista.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAggiungiLista.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAggiungiLista.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAggiungiLista.Location = New System.Drawing.Point(6, 10)
        Me.cmdAggiungiLista.Name = "cmdAggiungiLista"
        Me.cmdAggiungiLista.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAggiungiLista.Size = New System.Drawing.Size(102, 26)
        Me.cmdAggiungiLista.TabIndex = 1
        Me.cmdAggiungiLista.Text = "Aggiungi Lista"
        Me.cmdAggiungiLista.UseVisualStyleBackColor = False
        '
        'cmdImportaIOF30
        '
        Me.cmdImportaIOF30.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportaIOF30.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportaIOF30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportaIOF30.Location = New System.Drawing.Point(6, 244)
        Me.cmdImportaIOF30.Name = "cmdImportaIOF30"
        Me.cmdImportaIOF30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportaIOF30.Size = New System.Drawing.Size(102, 40)
        Me.cmdImportaIOF30.TabIndex = 8
        Me.cmdImportaIOF30.Text = "Importa Elenco da IOF 3.0"
        Me.cmdImportaIOF30.UseVisualStyleBackColor = False
        '
        'cmdInternet
        '
        Me.cmdInternet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInternet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInternet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInternet.Location = New System.Drawing.Point(6, 287)
        Me.cmdInternet.Name = "cmdInternet"
        Me.cmdInternet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInternet.Size = New System.Drawing.Size(102, 40)
        Me.cmdInternet.TabIndex = 9
        Me.cmdInternet.Text = "Importa Elenco da Internet"
        Me.cmdInternet.UseVisualStyleBackColor = False
        '
        'cmdCancellaTutto
        '
        Me.cmdCancellaTutto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancellaTutto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancellaTutto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancellaTutto.Location = New System.Drawing.Point(6, 100)
        Me.cmdCancellaTutto.Name = "cmdCancellaTutto"
        Me.cmdCancellaTutto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancellaTutto.Size = New System.Drawing.Size(102, 26)
        Me.cmdCancellaTutto.TabIndex = 4
        Me.cmdCancellaTutto.Text = "Cancella Tutto"
        Me.cmdCancellaTutto.UseVisualStyleBackColor = False
        '
        'CmdImportaOrigare
        '
        Me.CmdImportaOrigare.BackColor = System.Drawing.SystemColors.Control
        Me.CmdImportaOrigare.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdImportaOrigare.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImportaOrigare.Location = New System.Drawing.Point(6, 158)
        Me.CmdImportaOrigare.Name = "CmdImportaOrigare"
        Me.CmdImportaOrigare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdImportaOrigare.Size = New System.Drawing.Size(102, 40)
        Me.CmdImportaOrigare.TabIndex = 6
        Me.CmdImportaOrigare.Text = "Importa Elenco da File Origare"
        Me.CmdImportaOrigare.UseVisualStyleBackColor = False
        '
        'CmdImportaExcel
        '
        Me.CmdImportaExcel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdImportaExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdImportaExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImportaExcel.Location = New System.Drawing.Point(6, 201)
        Me.CmdImportaExcel.Name = "CmdImportaExcel"
        Me.CmdImportaExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdImportaExcel.Size = New System.Drawing.Size(102, 40)
        Me.CmdImportaExcel.TabIndex = 7
        Me.CmdImportaExcel.Text = "Importa Elenco da Excel"
        Me.CmdImportaExcel.UseVisualStyleBackColor = False
        '
        'CmdElimina
        '
        Me.CmdElimina.BackColor = System.Drawing.SystemColors.Control
        Me.CmdElimina.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdElimina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdElimina.Location = New System.Drawing.Point(6, 130)
        Me.CmdElimina.Name = "CmdElimina"
        Me.CmdElimina.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdElimina.Size = New System.Drawing.Size(102, 26)
        Me.CmdElimina.TabIndex = 5
        Me.CmdElimina.Text = "&Elimina Atleta"
        Me.CmdElimina.UseVisualStyleBackColor = False
        '
        'CmdAggiungi
        '
        Me.CmdAggiungi.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAggiungi.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAggiungi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAggiungi.Location = New System.Drawing.Point(6, 70)
        Me.CmdAggiungi.Name = "CmdAggiungi"
        Me.CmdAggiungi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAggiungi.Size = New System.Drawing.Size(102, 26)
        Me.CmdAggiungi.TabIndex = 3
        Me.CmdAggiungi.Text = "&Aggiungi Atleta"
        Me.CmdAggiungi.UseVisualStyleBackColor = False
        '
        'CmdEsci
        '
        Me.CmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(6, 330)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(102, 32)
        Me.CmdEsci.TabIndex = 10
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.tabControlSheets)
        Me.GroupBox2.Controls.Add(Me.Barra)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(564, 367)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        '
        'tabControlSheets
        '
        Me.tabControlSheets.Controls.Add(Me.tabPage1)
        Me.tabControlSheets.Controls.Add(Me.tabPage2)
        Me.tabControlSheets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControlSheets.Location = New System.Drawing.Point(3, 16)
        Me.tabControlSheets.Name = "tabControlSheets"
        Me.tabControlSheets.SelectedIndex = 0
        Me.tabControlSheets.Size = New System.Drawing.Size(558, 331)
        Me.tabControlSheets.TabIndex = 26
        '
        'tabPage1
        '
        Me.tabPage1.Location = New System.Drawing.Point(4, 22)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage1.Size = New System.Drawing.Size(550, 305)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "tabPage1"
        Me.tabPage1.UseVisualStyleBackColor = True
        '
        'tabPage2
        '
        Me.tabPage2.Location = New System.Drawing.Point(4, 22)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage2.Size = New System.Drawing.Size(550, 305)
        Me.tabPage2.TabIndex = 1
        Me.tabPage2.Text = "tabPage2"
        Me.tabPage2.UseVisualStyleBackColor = True
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(3, 347)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(558, 17)
        Me.Barra.TabIndex = 25
        Me.Barra.Visible = False
        '
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'FrmElencoAtleti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(677, 367)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 395)
        Me.Name = "FrmElencoAtleti"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Elenco Atleti"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.tabControlSheets.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCancellaTutto As System.Windows.Forms.Button
    Public WithEvents CmdImportaOrigare As System.Windows.Forms.Button
    Public WithEvents CmdImportaExcel As System.Windows.Forms.Button
    Public WithEvents CmdElimina As System.Windows.Forms.Button
    Public WithEvents CmdAggiungi As System.Windows.Forms.Button
    Public WithEvents CmdEsci As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents Barra As System.Windows.Forms.ProgressBar
	Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Private WithEvents tabControlSheets As System.Windows.Forms.TabControl
    Private WithEvents tabPage1 As System.Windows.Forms.TabPage
    Private WithEvents tabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdInternet As System.Windows.Forms.Button
    Public WithEvents cmdImportaIOF30 As System.Windows.Forms.Button
    Public WithEvents cmdEliminaLista As System.Windows.Forms.Button
    Public WithEvents cmdAggiungiLista As System.Windows.Forms.Button
#End Region
End Class
