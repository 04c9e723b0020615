<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmElencoSocietaEx
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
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
    Private WithEvents tabControlSheets As System.Windows.Forms.TabControl
    Private WithEvents tabPage1 As System.Windows.Forms.TabPage
    Private WithEvents tabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdInternet As System.Windows.Forms.Button
    Public WithEvents CmdImportaIOF30 As System.Windows.Forms.Button
    Public WithEvents cmdAggiungiLista As System.Windows.Forms.Button
    Public WithEvents cmdEliminaLista As System.Windows.Forms.Button
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmElencoSocietaEx))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdEliminaLista = New System.Windows.Forms.Button()
        Me.cmdAggiungiLista = New System.Windows.Forms.Button()
        Me.CmdElimina = New System.Windows.Forms.Button()
        Me.cmdMinuscolo = New System.Windows.Forms.Button()
        Me.cmdMaiuscolo = New System.Windows.Forms.Button()
        Me.cmdEliminaTutto = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.cmdControllo = New System.Windows.Forms.Button()
        Me.cmdSostituisci = New System.Windows.Forms.Button()
        Me.CmdImportaExcel = New System.Windows.Forms.Button()
        Me.CmdImporta = New System.Windows.Forms.Button()
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.tabControlSheets = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdInternet = New System.Windows.Forms.Button()
        Me.CmdImportaIOF30 = New System.Windows.Forms.Button()
        Me.tabControlSheets.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdAggiungi
        '
        Me.CmdAggiungi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdAggiungi.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAggiungi.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAggiungi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAggiungi.Image = My.Resources.Resources.Add
        Me.CmdAggiungi.Location = New System.Drawing.Point(8, 393)
        Me.CmdAggiungi.Name = "CmdAggiungi"
        Me.CmdAggiungi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAggiungi.Size = New System.Drawing.Size(40, 40)
        Me.CmdAggiungi.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.CmdAggiungi, "Aggiungi Società")
        Me.CmdAggiungi.UseVisualStyleBackColor = False
        '
        'cmdEliminaLista
        '
        Me.cmdEliminaLista.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEliminaLista.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEliminaLista.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEliminaLista.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEliminaLista.Image = My.Resources.Resources.Folder_Remove_32
        Me.cmdEliminaLista.Location = New System.Drawing.Point(509, 393)
        Me.cmdEliminaLista.Name = "cmdEliminaLista"
        Me.cmdEliminaLista.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEliminaLista.Size = New System.Drawing.Size(40, 40)
        Me.cmdEliminaLista.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmdEliminaLista, "Elimina Lista")
        Me.cmdEliminaLista.UseVisualStyleBackColor = False
        '
        'cmdAggiungiLista
        '
        Me.cmdAggiungiLista.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAggiungiLista.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAggiungiLista.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAggiungiLista.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAggiungiLista.Image = My.Resources.Resources.Folder_Add_32
        Me.cmdAggiungiLista.Location = New System.Drawing.Point(463, 393)
        Me.cmdAggiungiLista.Name = "cmdAggiungiLista"
        Me.cmdAggiungiLista.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAggiungiLista.Size = New System.Drawing.Size(40, 40)
        Me.cmdAggiungiLista.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmdAggiungiLista, "Aggiungi Lista")
        Me.cmdAggiungiLista.UseVisualStyleBackColor = False
        '
        'CmdElimina
        '
        Me.CmdElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdElimina.BackColor = System.Drawing.SystemColors.Control
        Me.CmdElimina.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdElimina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdElimina.Image = My.Resources.Resources.Remove
        Me.CmdElimina.Location = New System.Drawing.Point(54, 393)
        Me.CmdElimina.Name = "CmdElimina"
        Me.CmdElimina.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdElimina.Size = New System.Drawing.Size(40, 40)
        Me.CmdElimina.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.CmdElimina, "Elimina Società")
        Me.CmdElimina.UseVisualStyleBackColor = False
        '
        'cmdMinuscolo
        '
        Me.cmdMinuscolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMinuscolo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMinuscolo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMinuscolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMinuscolo.Location = New System.Drawing.Point(559, 73)
        Me.cmdMinuscolo.Name = "cmdMinuscolo"
        Me.cmdMinuscolo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMinuscolo.Size = New System.Drawing.Size(97, 25)
        Me.cmdMinuscolo.TabIndex = 22
        Me.cmdMinuscolo.Text = "Tutto Minuscolo"
        Me.cmdMinuscolo.UseVisualStyleBackColor = False
        '
        'cmdMaiuscolo
        '
        Me.cmdMaiuscolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMaiuscolo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMaiuscolo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMaiuscolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMaiuscolo.Location = New System.Drawing.Point(559, 41)
        Me.cmdMaiuscolo.Name = "cmdMaiuscolo"
        Me.cmdMaiuscolo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMaiuscolo.Size = New System.Drawing.Size(97, 25)
        Me.cmdMaiuscolo.TabIndex = 21
        Me.cmdMaiuscolo.Text = "Tutto Maiuscolo"
        Me.cmdMaiuscolo.UseVisualStyleBackColor = False
        '
        'cmdEliminaTutto
        '
        Me.cmdEliminaTutto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEliminaTutto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEliminaTutto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEliminaTutto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEliminaTutto.Location = New System.Drawing.Point(559, 135)
        Me.cmdEliminaTutto.Name = "cmdEliminaTutto"
        Me.cmdEliminaTutto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEliminaTutto.Size = New System.Drawing.Size(97, 25)
        Me.cmdEliminaTutto.TabIndex = 24
        Me.cmdEliminaTutto.Text = "Elimina Tutto"
        Me.cmdEliminaTutto.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Text1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Enabled = False
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(559, 413)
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
        Me.cmdControllo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdControllo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdControllo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdControllo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdControllo.Location = New System.Drawing.Point(559, 8)
        Me.cmdControllo.Name = "cmdControllo"
        Me.cmdControllo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdControllo.Size = New System.Drawing.Size(97, 25)
        Me.cmdControllo.TabIndex = 20
        Me.cmdControllo.Text = "Controllo"
        Me.cmdControllo.UseVisualStyleBackColor = False
        '
        'cmdSostituisci
        '
        Me.cmdSostituisci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSostituisci.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSostituisci.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSostituisci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSostituisci.Location = New System.Drawing.Point(559, 104)
        Me.cmdSostituisci.Name = "cmdSostituisci"
        Me.cmdSostituisci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSostituisci.Size = New System.Drawing.Size(97, 25)
        Me.cmdSostituisci.TabIndex = 23
        Me.cmdSostituisci.Text = "Sostituisci"
        Me.cmdSostituisci.UseVisualStyleBackColor = False
        '
        'CmdImportaExcel
        '
        Me.CmdImportaExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdImportaExcel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdImportaExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdImportaExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImportaExcel.Location = New System.Drawing.Point(559, 168)
        Me.CmdImportaExcel.Name = "CmdImportaExcel"
        Me.CmdImportaExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdImportaExcel.Size = New System.Drawing.Size(97, 25)
        Me.CmdImportaExcel.TabIndex = 25
        Me.CmdImportaExcel.Text = "Importa da Excel"
        Me.CmdImportaExcel.UseVisualStyleBackColor = False
        '
        'CmdImporta
        '
        Me.CmdImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdImporta.BackColor = System.Drawing.SystemColors.Control
        Me.CmdImporta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdImporta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImporta.Location = New System.Drawing.Point(559, 199)
        Me.CmdImporta.Name = "CmdImporta"
        Me.CmdImporta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdImporta.Size = New System.Drawing.Size(97, 25)
        Me.CmdImporta.TabIndex = 26
        Me.CmdImporta.Text = "Imp. da Origare"
        Me.CmdImporta.UseVisualStyleBackColor = False
        '
        'CmdEsci
        '
        Me.CmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(559, 362)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(97, 25)
        Me.CmdEsci.TabIndex = 40
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Barra.Location = New System.Drawing.Point(559, 393)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(97, 13)
        Me.Barra.TabIndex = 15
        Me.Barra.Visible = False
        '
        'tabControlSheets
        '
        Me.tabControlSheets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControlSheets.Controls.Add(Me.tabPage1)
        Me.tabControlSheets.Controls.Add(Me.tabPage2)
        Me.tabControlSheets.ImageList = Me.ImageList
        Me.tabControlSheets.Location = New System.Drawing.Point(8, 8)
        Me.tabControlSheets.Name = "tabControlSheets"
        Me.tabControlSheets.SelectedIndex = 0
        Me.tabControlSheets.Size = New System.Drawing.Size(545, 383)
        Me.tabControlSheets.TabIndex = 100
        '
        'tabPage1
        '
        Me.tabPage1.Location = New System.Drawing.Point(4, 23)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage1.Size = New System.Drawing.Size(537, 356)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "tabPage1"
        Me.tabPage1.UseVisualStyleBackColor = True
        '
        'tabPage2
        '
        Me.tabPage2.Location = New System.Drawing.Point(4, 23)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage2.Size = New System.Drawing.Size(537, 356)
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
        Me.cmdInternet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInternet.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInternet.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInternet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInternet.Location = New System.Drawing.Point(559, 261)
        Me.cmdInternet.Name = "cmdInternet"
        Me.cmdInternet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInternet.Size = New System.Drawing.Size(97, 25)
        Me.cmdInternet.TabIndex = 28
        Me.cmdInternet.Text = "Imp. da Internet"
        Me.cmdInternet.UseVisualStyleBackColor = False
        '
        'CmdImportaIOF30
        '
        Me.CmdImportaIOF30.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdImportaIOF30.BackColor = System.Drawing.SystemColors.Control
        Me.CmdImportaIOF30.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdImportaIOF30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdImportaIOF30.Location = New System.Drawing.Point(559, 230)
        Me.CmdImportaIOF30.Name = "CmdImportaIOF30"
        Me.CmdImportaIOF30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdImportaIOF30.Size = New System.Drawing.Size(97, 25)
        Me.CmdImportaIOF30.TabIndex = 27
        Me.CmdImportaIOF30.Text = "Imp. da IOF 3.0"
        Me.CmdImportaIOF30.UseVisualStyleBackColor = False
        '
        'FrmElencoSocietaEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(661, 438)
        Me.Controls.Add(Me.CmdAggiungi)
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
        Me.Controls.Add(Me.CmdImportaExcel)
        Me.Controls.Add(Me.CmdImporta)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.CmdElimina)
        Me.Controls.Add(Me.Barra)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(546, 407)
        Me.Name = "FrmElencoSocietaEx"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Elenco Società"
        Me.tabControlSheets.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
