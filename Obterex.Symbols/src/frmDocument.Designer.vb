<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDocument
    Inherits System.Windows.Forms.Form

    Friend WithEvents LblDescrizione As System.Windows.Forms.Label
    Friend WithEvents TxtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents LblTipoLista As System.Windows.Forms.Label
    Friend WithEvents CmbTipoLista As System.Windows.Forms.ComboBox
    Friend WithEvents tabDocumento As System.Windows.Forms.TabControl
    Friend WithEvents tabPunti As System.Windows.Forms.TabPage
    Friend WithEvents lstPunti As System.Windows.Forms.ListBox
    Friend WithEvents tabPercorsi As System.Windows.Forms.TabPage
    Friend WithEvents lstPercorsi As System.Windows.Forms.ListBox
    Friend WithEvents tabCategorie As System.Windows.Forms.TabPage
    Friend WithEvents lstCategorie As System.Windows.Forms.ListBox
    Friend WithEvents cmdArrivo As System.Windows.Forms.Button
    Friend WithEvents cmdSpeciali As System.Windows.Forms.Button
    Friend WithEvents cmdLocali As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LblDescrizione = New System.Windows.Forms.Label()
        Me.TxtDescrizione = New System.Windows.Forms.TextBox()
        Me.LblTipoLista = New System.Windows.Forms.Label()
        Me.CmbTipoLista = New System.Windows.Forms.ComboBox()
        Me.tabDocumento = New System.Windows.Forms.TabControl()
        Me.tabPunti = New System.Windows.Forms.TabPage()
        Me.lstPunti = New System.Windows.Forms.ListBox()
        Me.tabPercorsi = New System.Windows.Forms.TabPage()
        Me.lstPercorsi = New System.Windows.Forms.ListBox()
        Me.tabCategorie = New System.Windows.Forms.TabPage()
        Me.lstCategorie = New System.Windows.Forms.ListBox()
        Me.cmdArrivo = New System.Windows.Forms.Button()
        Me.cmdSpeciali = New System.Windows.Forms.Button()
        Me.cmdLocali = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LblDescrizione.Location = New System.Drawing.Point(8, 11)
        Me.LblDescrizione.Size = New System.Drawing.Size(110, 17)
        Me.LblDescrizione.Text = "Descrizione gara"
        Me.TxtDescrizione.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TxtDescrizione.Location = New System.Drawing.Point(120, 8)
        Me.TxtDescrizione.Size = New System.Drawing.Size(190, 20)
        Me.LblTipoLista.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.LblTipoLista.Location = New System.Drawing.Point(320, 11)
        Me.LblTipoLista.Size = New System.Drawing.Size(70, 17)
        Me.LblTipoLista.Text = "Tipo lista"
        Me.CmbTipoLista.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CmbTipoLista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoLista.Location = New System.Drawing.Point(392, 8)
        Me.CmbTipoLista.Size = New System.Drawing.Size(120, 21)
        Me.tabDocumento.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabDocumento.Location = New System.Drawing.Point(8, 36)
        Me.tabDocumento.Size = New System.Drawing.Size(504, 244)
        Me.tabPunti.Text = "Punti"
        Me.tabDocumento.Controls.Add(Me.tabPunti)
        Me.lstPunti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPunti.IntegralHeight = False
        Me.tabPunti.Controls.Add(Me.lstPunti)
        Me.tabPercorsi.Text = "Percorsi"
        Me.tabDocumento.Controls.Add(Me.tabPercorsi)
        Me.lstPercorsi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPercorsi.IntegralHeight = False
        Me.tabPercorsi.Controls.Add(Me.lstPercorsi)
        Me.tabCategorie.Text = "Categorie"
        Me.tabDocumento.Controls.Add(Me.tabCategorie)
        Me.lstCategorie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCategorie.IntegralHeight = False
        Me.tabCategorie.Controls.Add(Me.lstCategorie)
        Me.cmdArrivo.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.cmdArrivo.Location = New System.Drawing.Point(8, 288)
        Me.cmdArrivo.Size = New System.Drawing.Size(100, 25)
        Me.cmdArrivo.Text = "Arrivo..."
        Me.cmdSpeciali.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.cmdSpeciali.Location = New System.Drawing.Point(114, 288)
        Me.cmdSpeciali.Size = New System.Drawing.Size(140, 25)
        Me.cmdSpeciali.Text = "Istruzioni speciali..."
        Me.cmdLocali.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.cmdLocali.Location = New System.Drawing.Point(260, 288)
        Me.cmdLocali.Size = New System.Drawing.Size(120, 25)
        Me.cmdLocali.Text = "Simboli locali..."
        Me.Controls.Add(Me.LblDescrizione)
        Me.Controls.Add(Me.TxtDescrizione)
        Me.Controls.Add(Me.LblTipoLista)
        Me.Controls.Add(Me.CmbTipoLista)
        Me.Controls.Add(Me.tabDocumento)
        Me.Controls.Add(Me.cmdArrivo)
        Me.Controls.Add(Me.cmdSpeciali)
        Me.Controls.Add(Me.cmdLocali)
        Me.ClientSize = New System.Drawing.Size(520, 321)
        Me.Name = "frmDocument"
        Me.ResumeLayout(False)
    End Sub
End Class
