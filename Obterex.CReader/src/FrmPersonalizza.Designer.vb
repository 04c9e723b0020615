<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPersonalizza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each settings page holds one flowing panel that Load fills with the page's settings.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.tabGenerale = Pagina("tabGenerale", "Generale")
        Me.tabStampa = Pagina("tabStampa", "Stampa")
        Me.tabNotifiche = Pagina("tabNotifiche", "Notifiche")
        Me.tabWebServer = Pagina("tabWebServer", "WebServer")
        Me.tabTraduzioni = New System.Windows.Forms.TabPage() With {.Name = "tabTraduzioni", .Text = "Testi stampa"}
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.pnlLingue = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdDefault = New System.Windows.Forms.Button()
        Me.cmdCarattere = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Tabs.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Tabs.Location = New System.Drawing.Point(8, 8)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.Size = New System.Drawing.Size(584, 420)
        Me.Tabs.TabPages.AddRange(New System.Windows.Forms.TabPage() {Me.tabGenerale, Me.tabStampa, Me.tabNotifiche, Me.tabWebServer, Me.tabTraduzioni})
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Griglia.Columns.Add("colTesto", "Testo")
        Me.Griglia.Columns.Add("colTraduzione", "Traduzione")
        Me.Griglia.Columns(0).ReadOnly = True
        Me.Griglia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.pnlLingue.AutoSize = True
        Me.pnlLingue.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlLingue.Name = "pnlLingue"
        Me.pnlLingue.Controls.Add(Me.cmdDefault)
        Me.cmdDefault.AutoSize = True
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Text = "Predefinito"
        Me.tabTraduzioni.Controls.Add(Me.Griglia)
        Me.tabTraduzioni.Controls.Add(Me.pnlLingue)
        Me.cmdCarattere.AutoSize = True
        Me.cmdCarattere.Name = "cmdCarattere"
        Me.cmdCarattere.Text = "Carattere messaggio..."
        Me.cmdOk.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(436, 434)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.Text = "OK"
        Me.cmdAnnulla.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(517, 434)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.Text = "Annulla"
        Me.AcceptButton = Me.cmdOk
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(600, 467)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Tabs, Me.cmdOk, Me.cmdAnnulla})
        Me.MinimizeBox = False
        Me.Name = "FrmPersonalizza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impostazioni"
        Me.ResumeLayout(False)
    End Sub

    Private Shared Function Pagina(nome As String, testo As String) As System.Windows.Forms.TabPage
        Dim p As New System.Windows.Forms.TabPage() With {.Name = nome, .Text = testo}
        p.Controls.Add(New System.Windows.Forms.FlowLayoutPanel() With {.Dock = System.Windows.Forms.DockStyle.Fill, .FlowDirection = System.Windows.Forms.FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True})
        Return p
    End Function

    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents tabGenerale As System.Windows.Forms.TabPage
    Friend WithEvents tabStampa As System.Windows.Forms.TabPage
    Friend WithEvents tabNotifiche As System.Windows.Forms.TabPage
    Friend WithEvents tabWebServer As System.Windows.Forms.TabPage
    Friend WithEvents tabTraduzioni As System.Windows.Forms.TabPage
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents pnlLingue As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdDefault As System.Windows.Forms.Button
    Friend WithEvents cmdCarattere As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
