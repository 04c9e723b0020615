<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClassificaArgeAlp
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClassificaArgeAlp))
        Me.txtFileStaffetta = New System.Windows.Forms.TextBox()
        Me.cmdStaffetta = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.chkApertaStaffetta = New System.Windows.Forms.CheckBox()
        Me.chkApertaIndividuale = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtFileIndividuale = New System.Windows.Forms.TextBox()
        Me.cmdIndividuale = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lstTeam = New System.Windows.Forms.CheckedListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCategorieStaffette = New System.Windows.Forms.TextBox()
        Me.txtCategorieIndividuale = New System.Windows.Forms.TextBox()
        Me.txtCategorieElite = New System.Windows.Forms.TextBox()
        Me.cmdEsportaPDF = New System.Windows.Forms.Button()
        Me.cmdEsportaExcel = New System.Windows.Forms.Button()
        Me.txtIntestazione = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdSalvaConfig = New System.Windows.Forms.Button()
        Me.cmdApri = New System.Windows.Forms.Button()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtFileStaffetta
        '
        Me.txtFileStaffetta.Enabled = False
        Me.txtFileStaffetta.Location = New System.Drawing.Point(8, 25)
        Me.txtFileStaffetta.Name = "txtFileStaffetta"
        Me.txtFileStaffetta.Size = New System.Drawing.Size(238, 20)
        Me.txtFileStaffetta.TabIndex = 11
        '
        'cmdStaffetta
        '
        Me.cmdStaffetta.Location = New System.Drawing.Point(252, 25)
        Me.cmdStaffetta.Name = "cmdStaffetta"
        Me.cmdStaffetta.Size = New System.Drawing.Size(29, 20)
        Me.cmdStaffetta.TabIndex = 12
        Me.cmdStaffetta.Text = "..."
        Me.cmdStaffetta.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "Gara staffetta"
        '
        'cmdEsci
        '
        Me.cmdEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEsci.Location = New System.Drawing.Point(491, 413)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsci.TabIndex = 220
        Me.cmdEsci.Text = "Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'chkApertaStaffetta
        '
        Me.chkApertaStaffetta.AutoSize = True
        Me.chkApertaStaffetta.Location = New System.Drawing.Point(179, 4)
        Me.chkApertaStaffetta.Name = "chkApertaStaffetta"
        Me.chkApertaStaffetta.Size = New System.Drawing.Size(102, 17)
        Me.chkApertaStaffetta.TabIndex = 10
        Me.chkApertaStaffetta.Text = "Usa gara aperta"
        Me.chkApertaStaffetta.UseVisualStyleBackColor = True
        '
        'chkApertaIndividuale
        '
        Me.chkApertaIndividuale.AutoSize = True
        Me.chkApertaIndividuale.Location = New System.Drawing.Point(468, 4)
        Me.chkApertaIndividuale.Name = "chkApertaIndividuale"
        Me.chkApertaIndividuale.Size = New System.Drawing.Size(102, 17)
        Me.chkApertaIndividuale.TabIndex = 20
        Me.chkApertaIndividuale.Text = "Usa gara aperta"
        Me.chkApertaIndividuale.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(298, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 106
        Me.Label4.Text = "Gara Individuale"
        '
        'txtFileIndividuale
        '
        Me.txtFileIndividuale.Enabled = False
        Me.txtFileIndividuale.Location = New System.Drawing.Point(297, 25)
        Me.txtFileIndividuale.Name = "txtFileIndividuale"
        Me.txtFileIndividuale.Size = New System.Drawing.Size(238, 20)
        Me.txtFileIndividuale.TabIndex = 21
        '
        'cmdIndividuale
        '
        Me.cmdIndividuale.Location = New System.Drawing.Point(541, 25)
        Me.cmdIndividuale.Name = "cmdIndividuale"
        Me.cmdIndividuale.Size = New System.Drawing.Size(29, 20)
        Me.cmdIndividuale.TabIndex = 22
        Me.cmdIndividuale.Text = "..."
        Me.cmdIndividuale.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "Teams"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Lands
        Me.PictureBox2.Location = New System.Drawing.Point(34, 334)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(501, 62)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 110
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 402)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(209, 34)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 86
        Me.PictureBox1.TabStop = False
        '
        'lstTeam
        '
        Me.lstTeam.FormattingEnabled = True
        Me.lstTeam.Location = New System.Drawing.Point(12, 159)
        Me.lstTeam.Name = "lstTeam"
        Me.lstTeam.Size = New System.Drawing.Size(270, 169)
        Me.lstTeam.TabIndex = 50
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 202
        Me.Label2.Text = "Categorie"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(298, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 203
        Me.Label5.Text = "Categorie"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(298, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 204
        Me.Label6.Text = "Categorie Elite"
        '
        'txtCategorieStaffette
        '
        Me.txtCategorieStaffette.Location = New System.Drawing.Point(12, 75)
        Me.txtCategorieStaffette.Multiline = True
        Me.txtCategorieStaffette.Name = "txtCategorieStaffette"
        Me.txtCategorieStaffette.Size = New System.Drawing.Size(269, 46)
        Me.txtCategorieStaffette.TabIndex = 30
        Me.txtCategorieStaffette.Text = "D14;D18;D ELITE;D35;D45;D55;H14;H18;H ELITE;H35;H45;H55"
        '
        'txtCategorieIndividuale
        '
        Me.txtCategorieIndividuale.Location = New System.Drawing.Point(297, 74)
        Me.txtCategorieIndividuale.Multiline = True
        Me.txtCategorieIndividuale.Name = "txtCategorieIndividuale"
        Me.txtCategorieIndividuale.Size = New System.Drawing.Size(269, 47)
        Me.txtCategorieIndividuale.TabIndex = 40
        Me.txtCategorieIndividuale.Text = "D12;D14;D16;D18;D20;D35;D40;D45;D50;D55;D60;H12;H14;H16;H18;H20;H35;H40;H45;H50;H" &
    "55;H60"
        '
        'txtCategorieElite
        '
        Me.txtCategorieElite.Location = New System.Drawing.Point(297, 159)
        Me.txtCategorieElite.Name = "txtCategorieElite"
        Me.txtCategorieElite.Size = New System.Drawing.Size(269, 20)
        Me.txtCategorieElite.TabIndex = 60
        Me.txtCategorieElite.Text = "D ELITE;H ELITE"
        '
        'cmdEsportaPDF
        '
        Me.cmdEsportaPDF.Location = New System.Drawing.Point(265, 413)
        Me.cmdEsportaPDF.Name = "cmdEsportaPDF"
        Me.cmdEsportaPDF.Size = New System.Drawing.Size(107, 23)
        Me.cmdEsportaPDF.TabIndex = 200
        Me.cmdEsportaPDF.Text = "Esporta PDF"
        Me.cmdEsportaPDF.UseVisualStyleBackColor = True
        '
        'cmdEsportaExcel
        '
        Me.cmdEsportaExcel.Location = New System.Drawing.Point(378, 413)
        Me.cmdEsportaExcel.Name = "cmdEsportaExcel"
        Me.cmdEsportaExcel.Size = New System.Drawing.Size(107, 23)
        Me.cmdEsportaExcel.TabIndex = 210
        Me.cmdEsportaExcel.Text = "Esporta Excel"
        Me.cmdEsportaExcel.UseVisualStyleBackColor = True
        '
        'txtIntestazione
        '
        Me.txtIntestazione.Location = New System.Drawing.Point(297, 207)
        Me.txtIntestazione.Name = "txtIntestazione"
        Me.txtIntestazione.Size = New System.Drawing.Size(269, 20)
        Me.txtIntestazione.TabIndex = 70
        Me.txtIntestazione.Text = "ARGEALP"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(298, 191)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(195, 13)
        Me.Label7.TabIndex = 222
        Me.Label7.Text = "Intestazione Classifica (ArgeAlp o Open)"
        '
        'cmdSalvaConfig
        '
        Me.cmdSalvaConfig.Location = New System.Drawing.Point(491, 236)
        Me.cmdSalvaConfig.Name = "cmdSalvaConfig"
        Me.cmdSalvaConfig.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalvaConfig.TabIndex = 80
        Me.cmdSalvaConfig.Text = "Salva"
        Me.cmdSalvaConfig.UseVisualStyleBackColor = True
        '
        'cmdApri
        '
        Me.cmdApri.Location = New System.Drawing.Point(491, 265)
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.Size = New System.Drawing.Size(75, 23)
        Me.cmdApri.TabIndex = 81
        Me.cmdApri.Text = "Apri"
        Me.cmdApri.UseVisualStyleBackColor = True
        '
        'FrmClassificaArgeAlp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 442)
        Me.Controls.Add(Me.cmdApri)
        Me.Controls.Add(Me.cmdSalvaConfig)
        Me.Controls.Add(Me.txtIntestazione)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdEsportaExcel)
        Me.Controls.Add(Me.cmdEsportaPDF)
        Me.Controls.Add(Me.txtCategorieElite)
        Me.Controls.Add(Me.txtCategorieIndividuale)
        Me.Controls.Add(Me.txtCategorieStaffette)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstTeam)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkApertaIndividuale)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFileIndividuale)
        Me.Controls.Add(Me.cmdIndividuale)
        Me.Controls.Add(Me.chkApertaStaffetta)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtFileStaffetta)
        Me.Controls.Add(Me.cmdStaffetta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmClassificaArgeAlp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Classifica ArgeAlp"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtFileStaffetta As System.Windows.Forms.TextBox
    Friend WithEvents cmdStaffetta As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents chkApertaStaffetta As System.Windows.Forms.CheckBox
    Friend WithEvents chkApertaIndividuale As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFileIndividuale As System.Windows.Forms.TextBox
    Friend WithEvents cmdIndividuale As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lstTeam As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCategorieStaffette As System.Windows.Forms.TextBox
    Friend WithEvents txtCategorieIndividuale As System.Windows.Forms.TextBox
    Friend WithEvents txtCategorieElite As System.Windows.Forms.TextBox
    Friend WithEvents cmdEsportaPDF As System.Windows.Forms.Button
    Friend WithEvents cmdEsportaExcel As System.Windows.Forms.Button
    Friend WithEvents txtIntestazione As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdSalvaConfig As System.Windows.Forms.Button
    Friend WithEvents cmdApri As System.Windows.Forms.Button
End Class
