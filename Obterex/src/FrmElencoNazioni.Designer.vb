<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmElencoNazioni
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
    Public WithEvents CmdEsci As System.Windows.Forms.Button
    Public WithEvents CmdAggiungi As System.Windows.Forms.Button
    Public WithEvents CmdElimina As System.Windows.Forms.Button
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmElencoNazioni))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me.CmdAggiungi = New System.Windows.Forms.Button()
        Me.CmdElimina = New System.Windows.Forms.Button()
        Me.tabControlSheets = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.tabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdAggiungiIso = New System.Windows.Forms.Button()
        Me.cmdEliminaTutto = New System.Windows.Forms.Button()
        Me.cmdAggiungiRegione = New System.Windows.Forms.Button()
        Me.tabControlSheets.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(269, 263)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(66, 25)
        Me.CmdEsci.TabIndex = 6
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'CmdAggiungi
        '
        Me.CmdAggiungi.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAggiungi.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAggiungi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAggiungi.Location = New System.Drawing.Point(269, 12)
        Me.CmdAggiungi.Name = "CmdAggiungi"
        Me.CmdAggiungi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAggiungi.Size = New System.Drawing.Size(66, 25)
        Me.CmdAggiungi.TabIndex = 1
        Me.CmdAggiungi.Text = "Aggiungi"
        Me.CmdAggiungi.UseVisualStyleBackColor = False
        '
        'CmdElimina
        '
        Me.CmdElimina.BackColor = System.Drawing.SystemColors.Control
        Me.CmdElimina.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdElimina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdElimina.Location = New System.Drawing.Point(269, 157)
        Me.CmdElimina.Name = "CmdElimina"
        Me.CmdElimina.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdElimina.Size = New System.Drawing.Size(66, 25)
        Me.CmdElimina.TabIndex = 4
        Me.CmdElimina.Text = "&Elimina"
        Me.CmdElimina.UseVisualStyleBackColor = False
        '
        'tabControlSheets
        '
        Me.tabControlSheets.Controls.Add(Me.tabPage1)
        Me.tabControlSheets.Controls.Add(Me.tabPage2)
        Me.tabControlSheets.Location = New System.Drawing.Point(3, 3)
        Me.tabControlSheets.Name = "tabControlSheets"
        Me.tabControlSheets.SelectedIndex = 0
        Me.tabControlSheets.Size = New System.Drawing.Size(260, 285)
        Me.tabControlSheets.TabIndex = 11
        '
        'tabPage1
        '
        Me.tabPage1.Location = New System.Drawing.Point(4, 22)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage1.Size = New System.Drawing.Size(252, 259)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "tabPage1"
        Me.tabPage1.UseVisualStyleBackColor = True
        '
        'tabPage2
        '
        Me.tabPage2.Location = New System.Drawing.Point(4, 22)
        Me.tabPage2.Name = "tabPage2"
        Me.tabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage2.Size = New System.Drawing.Size(252, 259)
        Me.tabPage2.TabIndex = 1
        Me.tabPage2.Text = "tabPage2"
        Me.tabPage2.UseVisualStyleBackColor = True
        '
        'cmdAggiungiIso
        '
        Me.cmdAggiungiIso.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAggiungiIso.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAggiungiIso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAggiungiIso.Location = New System.Drawing.Point(269, 43)
        Me.cmdAggiungiIso.Name = "cmdAggiungiIso"
        Me.cmdAggiungiIso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAggiungiIso.Size = New System.Drawing.Size(66, 47)
        Me.cmdAggiungiIso.TabIndex = 2
        Me.cmdAggiungiIso.Text = "Aggiungi da elenco"
        Me.cmdAggiungiIso.UseVisualStyleBackColor = False
        '
        'cmdEliminaTutto
        '
        Me.cmdEliminaTutto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEliminaTutto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEliminaTutto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEliminaTutto.Location = New System.Drawing.Point(269, 188)
        Me.cmdEliminaTutto.Name = "cmdEliminaTutto"
        Me.cmdEliminaTutto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEliminaTutto.Size = New System.Drawing.Size(66, 43)
        Me.cmdEliminaTutto.TabIndex = 5
        Me.cmdEliminaTutto.Text = "&Elimina Tutto"
        Me.cmdEliminaTutto.UseVisualStyleBackColor = False
        '
        'cmdAggiungiRegione
        '
        Me.cmdAggiungiRegione.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAggiungiRegione.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAggiungiRegione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAggiungiRegione.Location = New System.Drawing.Point(269, 96)
        Me.cmdAggiungiRegione.Name = "cmdAggiungiRegione"
        Me.cmdAggiungiRegione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAggiungiRegione.Size = New System.Drawing.Size(66, 47)
        Me.cmdAggiungiRegione.TabIndex = 3
        Me.cmdAggiungiRegione.Text = "Aggiungi Regione"
        Me.cmdAggiungiRegione.UseVisualStyleBackColor = False
        '
        'FrmElencoNazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(343, 292)
        Me.Controls.Add(Me.cmdAggiungiRegione)
        Me.Controls.Add(Me.cmdEliminaTutto)
        Me.Controls.Add(Me.cmdAggiungiIso)
        Me.Controls.Add(Me.CmdElimina)
        Me.Controls.Add(Me.tabControlSheets)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.CmdAggiungi)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmElencoNazioni"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Elenco Nazioni"
        Me.tabControlSheets.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents tabControlSheets As System.Windows.Forms.TabControl
    Private WithEvents tabPage1 As System.Windows.Forms.TabPage
    Private WithEvents tabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdAggiungiIso As System.Windows.Forms.Button
    Public WithEvents cmdEliminaTutto As System.Windows.Forms.Button
    Public WithEvents cmdAggiungiRegione As System.Windows.Forms.Button
End Class
