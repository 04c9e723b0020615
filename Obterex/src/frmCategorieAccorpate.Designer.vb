<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategorieAccorpate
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
        Me.lstAccorpate = New System.Windows.Forms.ListBox()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.lblNomeBreve = New System.Windows.Forms.Label()
        Me.txtNomeBreve = New System.Windows.Forms.TextBox()
        Me.chkStampaGriglia = New System.Windows.Forms.CheckBox()
        Me.chkStampaClassifica = New System.Windows.Forms.CheckBox()
        Me.chkStampaGriglieSingole = New System.Windows.Forms.CheckBox()
        Me.chkStampaClassificheSingole = New System.Windows.Forms.CheckBox()
        Me.chkStampaNomeGriglie = New System.Windows.Forms.CheckBox()
        Me.chkLudico = New System.Windows.Forms.CheckBox()
        Me.lblCategorie = New System.Windows.Forms.Label()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdCategorie = New System.Windows.Forms.Button()
        Me.cmdAnnullaCategoria = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstAccorpate
        '
        Me.lstAccorpate.Location = New System.Drawing.Point(12, 12)
        Me.lstAccorpate.Name = "lstAccorpate"
        Me.lstAccorpate.Size = New System.Drawing.Size(170, 345)
        Me.lstAccorpate.TabIndex = 0
        '
        'lblNome
        '
        Me.lblNome.Location = New System.Drawing.Point(192, 14)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(120, 16)
        Me.lblNome.Text = "Nome"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(192, 32)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(150, 20)
        Me.txtNome.TabIndex = 1
        '
        'lblNomeBreve
        '
        Me.lblNomeBreve.Location = New System.Drawing.Point(352, 14)
        Me.lblNomeBreve.Name = "lblNomeBreve"
        Me.lblNomeBreve.Size = New System.Drawing.Size(120, 16)
        Me.lblNomeBreve.Text = "Nome breve"
        '
        'txtNomeBreve
        '
        Me.txtNomeBreve.Location = New System.Drawing.Point(352, 32)
        Me.txtNomeBreve.Name = "txtNomeBreve"
        Me.txtNomeBreve.Size = New System.Drawing.Size(80, 20)
        Me.txtNomeBreve.TabIndex = 2
        '
        'chkStampaGriglia
        '
        Me.chkStampaGriglia.Location = New System.Drawing.Point(192, 62)
        Me.chkStampaGriglia.Name = "chkStampaGriglia"
        Me.chkStampaGriglia.Size = New System.Drawing.Size(310, 20)
        Me.chkStampaGriglia.TabIndex = 3
        Me.chkStampaGriglia.Text = "Stampa griglia accorpata"
        '
        'chkStampaClassifica
        '
        Me.chkStampaClassifica.Location = New System.Drawing.Point(192, 84)
        Me.chkStampaClassifica.Name = "chkStampaClassifica"
        Me.chkStampaClassifica.Size = New System.Drawing.Size(310, 20)
        Me.chkStampaClassifica.TabIndex = 4
        Me.chkStampaClassifica.Text = "Stampa classifica accorpata"
        '
        'chkStampaGriglieSingole
        '
        Me.chkStampaGriglieSingole.Location = New System.Drawing.Point(192, 106)
        Me.chkStampaGriglieSingole.Name = "chkStampaGriglieSingole"
        Me.chkStampaGriglieSingole.Size = New System.Drawing.Size(310, 20)
        Me.chkStampaGriglieSingole.TabIndex = 5
        Me.chkStampaGriglieSingole.Text = "Stampa anche le griglie delle singole categorie"
        '
        'chkStampaClassificheSingole
        '
        Me.chkStampaClassificheSingole.Location = New System.Drawing.Point(192, 128)
        Me.chkStampaClassificheSingole.Name = "chkStampaClassificheSingole"
        Me.chkStampaClassificheSingole.Size = New System.Drawing.Size(310, 20)
        Me.chkStampaClassificheSingole.TabIndex = 6
        Me.chkStampaClassificheSingole.Text = "Stampa anche le classifiche delle singole categorie"
        '
        'chkStampaNomeGriglie
        '
        Me.chkStampaNomeGriglie.Location = New System.Drawing.Point(192, 150)
        Me.chkStampaNomeGriglie.Name = "chkStampaNomeGriglie"
        Me.chkStampaNomeGriglie.Size = New System.Drawing.Size(310, 20)
        Me.chkStampaNomeGriglie.TabIndex = 7
        Me.chkStampaNomeGriglie.Text = "Stampa nome categoria nelle griglie"
        '
        'chkLudico
        '
        Me.chkLudico.Location = New System.Drawing.Point(192, 172)
        Me.chkLudico.Name = "chkLudico"
        Me.chkLudico.Size = New System.Drawing.Size(310, 20)
        Me.chkLudico.TabIndex = 8
        Me.chkLudico.Text = "Categoria ludica"
        '
        'lblCategorie
        '
        Me.lblCategorie.Location = New System.Drawing.Point(192, 200)
        Me.lblCategorie.Name = "lblCategorie"
        Me.lblCategorie.Size = New System.Drawing.Size(310, 32)
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Location = New System.Drawing.Point(192, 240)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(100, 25)
        Me.cmdAggiungi.TabIndex = 9
        Me.cmdAggiungi.Text = "Aggiungi"
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(300, 240)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(100, 25)
        Me.cmdModifica.TabIndex = 10
        Me.cmdModifica.Text = "Modifica"
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(408, 240)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(100, 25)
        Me.cmdElimina.TabIndex = 11
        Me.cmdElimina.Text = "Elimina"
        '
        'cmdCategorie
        '
        Me.cmdCategorie.Location = New System.Drawing.Point(192, 270)
        Me.cmdCategorie.Name = "cmdCategorie"
        Me.cmdCategorie.Size = New System.Drawing.Size(100, 25)
        Me.cmdCategorie.TabIndex = 12
        Me.cmdCategorie.Text = "Categorie..."
        '
        'cmdAnnullaCategoria
        '
        Me.cmdAnnullaCategoria.Location = New System.Drawing.Point(300, 270)
        Me.cmdAnnullaCategoria.Name = "cmdAnnullaCategoria"
        Me.cmdAnnullaCategoria.Size = New System.Drawing.Size(100, 25)
        Me.cmdAnnullaCategoria.TabIndex = 13
        Me.cmdAnnullaCategoria.Text = "Annulla Cat..."
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(433, 332)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 14
        Me.cmdChiudi.Text = "Chiudi"
        '
        'frmCategorieAccorpate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(520, 370)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstAccorpate, Me.lblNome, Me.txtNome, Me.lblNomeBreve, Me.txtNomeBreve, Me.chkStampaGriglia, Me.chkStampaClassifica, Me.chkStampaGriglieSingole, Me.chkStampaClassificheSingole, Me.chkStampaNomeGriglie, Me.chkLudico, Me.lblCategorie, Me.cmdAggiungi, Me.cmdModifica, Me.cmdElimina, Me.cmdCategorie, Me.cmdAnnullaCategoria, Me.cmdChiudi})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCategorieAccorpate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Categorie Accorpate"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstAccorpate As System.Windows.Forms.ListBox
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents lblNomeBreve As System.Windows.Forms.Label
    Friend WithEvents txtNomeBreve As System.Windows.Forms.TextBox
    Friend WithEvents chkStampaGriglia As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaClassifica As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaGriglieSingole As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaClassificheSingole As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaNomeGriglie As System.Windows.Forms.CheckBox
    Friend WithEvents chkLudico As System.Windows.Forms.CheckBox
    Friend WithEvents lblCategorie As System.Windows.Forms.Label
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdCategorie As System.Windows.Forms.Button
    Friend WithEvents cmdAnnullaCategoria As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
