<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStaffette
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.lstStaffette = New System.Windows.Forms.ListBox()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.cmdNuova = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdPettorale = New System.Windows.Forms.Button()
        Me.cmdDuplica = New System.Windows.Forms.Button()
        Me.cmdOpzioni = New System.Windows.Forms.Button()
        Me.pnlFrazioni = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblAtleti = New System.Windows.Forms.Label()
        Me.lstAtleti = New System.Windows.Forms.ListBox()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.pnlFrazioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCategoria
        '
        Me.lblCategoria.Location = New System.Drawing.Point(12, 15)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(65, 16)
        Me.lblCategoria.Text = "Categoria"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Location = New System.Drawing.Point(80, 12)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(160, 21)
        Me.cmbCategoria.TabIndex = 0
        '
        'lstStaffette
        '
        Me.lstStaffette.Location = New System.Drawing.Point(12, 42)
        Me.lstStaffette.Name = "lstStaffette"
        Me.lstStaffette.Size = New System.Drawing.Size(228, 316)
        Me.lstStaffette.TabIndex = 1
        '
        'lblNome
        '
        Me.lblNome.Location = New System.Drawing.Point(12, 368)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(45, 16)
        Me.lblNome.Text = "Nome"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(60, 365)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(180, 20)
        Me.txtNome.TabIndex = 2
        '
        'cmdNuova
        '
        Me.cmdNuova.Location = New System.Drawing.Point(12, 391)
        Me.cmdNuova.Name = "cmdNuova"
        Me.cmdNuova.Size = New System.Drawing.Size(110, 25)
        Me.cmdNuova.TabIndex = 3
        Me.cmdNuova.Text = "Nuova"
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(130, 391)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(110, 25)
        Me.cmdElimina.TabIndex = 4
        Me.cmdElimina.Text = "Elimina"
        '
        'cmdPettorale
        '
        Me.cmdPettorale.Location = New System.Drawing.Point(12, 421)
        Me.cmdPettorale.Name = "cmdPettorale"
        Me.cmdPettorale.Size = New System.Drawing.Size(110, 25)
        Me.cmdPettorale.TabIndex = 5
        Me.cmdPettorale.Text = "Pettorale..."
        '
        'cmdDuplica
        '
        Me.cmdDuplica.Location = New System.Drawing.Point(130, 421)
        Me.cmdDuplica.Name = "cmdDuplica"
        Me.cmdDuplica.Size = New System.Drawing.Size(110, 25)
        Me.cmdDuplica.TabIndex = 6
        Me.cmdDuplica.Text = "Duplica atleti..."
        '
        'cmdOpzioni
        '
        Me.cmdOpzioni.Location = New System.Drawing.Point(12, 451)
        Me.cmdOpzioni.Name = "cmdOpzioni"
        Me.cmdOpzioni.Size = New System.Drawing.Size(228, 25)
        Me.cmdOpzioni.TabIndex = 7
        Me.cmdOpzioni.Text = "Opzioni scambio frazioni..."
        '
        'pnlFrazioni
        '
        Me.pnlFrazioni.AutoScroll = True
        Me.pnlFrazioni.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlFrazioni.WrapContents = False
        Me.pnlFrazioni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFrazioni.Location = New System.Drawing.Point(250, 12)
        Me.pnlFrazioni.Name = "pnlFrazioni"
        Me.pnlFrazioni.Size = New System.Drawing.Size(392, 464)
        Me.pnlFrazioni.TabIndex = 8
        '
        'lblAtleti
        '
        Me.lblAtleti.Location = New System.Drawing.Point(652, 15)
        Me.lblAtleti.Name = "lblAtleti"
        Me.lblAtleti.Size = New System.Drawing.Size(236, 16)
        Me.lblAtleti.Text = "Atleti non assegnati"
        '
        'lstAtleti
        '
        Me.lstAtleti.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstAtleti.Location = New System.Drawing.Point(652, 35)
        Me.lstAtleti.Name = "lstAtleti"
        Me.lstAtleti.Size = New System.Drawing.Size(236, 358)
        Me.lstAtleti.TabIndex = 9
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Location = New System.Drawing.Point(652, 399)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(236, 25)
        Me.cmdAggiungi.TabIndex = 10
        Me.cmdAggiungi.Text = "<< Aggiungi alla staffetta"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(813, 451)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 11
        Me.cmdChiudi.Text = "Chiudi"
        '
        'FrmStaffette
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(900, 480)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCategoria, Me.cmbCategoria, Me.lstStaffette, Me.lblNome, Me.txtNome, Me.cmdNuova, Me.cmdElimina, Me.cmdPettorale, Me.cmdDuplica, Me.cmdOpzioni, Me.pnlFrazioni, Me.lblAtleti, Me.lstAtleti, Me.cmdAggiungi, Me.cmdChiudi})
        Me.Name = "FrmStaffette"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Staffette / Gruppi"
        Me.pnlFrazioni.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents lstStaffette As System.Windows.Forms.ListBox
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents cmdNuova As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdPettorale As System.Windows.Forms.Button
    Friend WithEvents cmdDuplica As System.Windows.Forms.Button
    Friend WithEvents cmdOpzioni As System.Windows.Forms.Button
    Friend WithEvents pnlFrazioni As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblAtleti As System.Windows.Forms.Label
    Friend WithEvents lstAtleti As System.Windows.Forms.ListBox
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
