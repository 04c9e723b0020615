<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClassificaTrofeoRegioni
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClassificaTrofeoRegioni))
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
        Me.lstTeam = New System.Windows.Forms.CheckedListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCategorieStaffette = New System.Windows.Forms.TextBox()
        Me.txtCategorieIndividuale = New System.Windows.Forms.TextBox()
        Me.cmdEsportaPDF = New System.Windows.Forms.Button()
        Me.cmdEsportaExcel = New System.Windows.Forms.Button()
        Me.cmdSalvaConfig = New System.Windows.Forms.Button()
        Me.cmdApri = New System.Windows.Forms.Button()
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
        Me.cmdEsci.Location = New System.Drawing.Point(459, 295)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(107, 23)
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
        Me.Label1.Location = New System.Drawing.Point(12, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "Teams"
        '
        'lstTeam
        '
        Me.lstTeam.FormattingEnabled = True
        Me.lstTeam.Location = New System.Drawing.Point(12, 153)
        Me.lstTeam.Name = "lstTeam"
        Me.lstTeam.Size = New System.Drawing.Size(270, 169)
        Me.lstTeam.TabIndex = 50
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(181, 13)
        Me.Label2.TabIndex = 202
        Me.Label2.Text = "Categorie da escludere (separatore ;)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(298, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(181, 13)
        Me.Label5.TabIndex = 203
        Me.Label5.Text = "Categorie da escludere (separatore ;)"
        '
        'txtCategorieStaffette
        '
        Me.txtCategorieStaffette.Location = New System.Drawing.Point(12, 75)
        Me.txtCategorieStaffette.Multiline = True
        Me.txtCategorieStaffette.Name = "txtCategorieStaffette"
        Me.txtCategorieStaffette.Size = New System.Drawing.Size(269, 46)
        Me.txtCategorieStaffette.TabIndex = 30
        Me.txtCategorieStaffette.Text = "OPEN"
        '
        'txtCategorieIndividuale
        '
        Me.txtCategorieIndividuale.Location = New System.Drawing.Point(297, 74)
        Me.txtCategorieIndividuale.Multiline = True
        Me.txtCategorieIndividuale.Name = "txtCategorieIndividuale"
        Me.txtCategorieIndividuale.Size = New System.Drawing.Size(269, 47)
        Me.txtCategorieIndividuale.TabIndex = 40
        Me.txtCategorieIndividuale.Text = "OPEN"
        '
        'cmdEsportaPDF
        '
        Me.cmdEsportaPDF.Location = New System.Drawing.Point(459, 237)
        Me.cmdEsportaPDF.Name = "cmdEsportaPDF"
        Me.cmdEsportaPDF.Size = New System.Drawing.Size(107, 23)
        Me.cmdEsportaPDF.TabIndex = 200
        Me.cmdEsportaPDF.Text = "Esporta PDF"
        Me.cmdEsportaPDF.UseVisualStyleBackColor = True
        '
        'cmdEsportaExcel
        '
        Me.cmdEsportaExcel.Location = New System.Drawing.Point(459, 266)
        Me.cmdEsportaExcel.Name = "cmdEsportaExcel"
        Me.cmdEsportaExcel.Size = New System.Drawing.Size(107, 23)
        Me.cmdEsportaExcel.TabIndex = 210
        Me.cmdEsportaExcel.Text = "Esporta Excel"
        Me.cmdEsportaExcel.UseVisualStyleBackColor = True
        '
        'cmdSalvaConfig
        '
        Me.cmdSalvaConfig.Location = New System.Drawing.Point(459, 153)
        Me.cmdSalvaConfig.Name = "cmdSalvaConfig"
        Me.cmdSalvaConfig.Size = New System.Drawing.Size(107, 23)
        Me.cmdSalvaConfig.TabIndex = 80
        Me.cmdSalvaConfig.Text = "Salva"
        Me.cmdSalvaConfig.UseVisualStyleBackColor = True
        '
        'cmdApri
        '
        Me.cmdApri.Location = New System.Drawing.Point(459, 182)
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.Size = New System.Drawing.Size(107, 23)
        Me.cmdApri.TabIndex = 81
        Me.cmdApri.Text = "Apri"
        Me.cmdApri.UseVisualStyleBackColor = True
        '
        'FrmClassificaTrofeoRegioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 331)
        Me.Controls.Add(Me.cmdApri)
        Me.Controls.Add(Me.cmdSalvaConfig)
        Me.Controls.Add(Me.cmdEsportaExcel)
        Me.Controls.Add(Me.cmdEsportaPDF)
        Me.Controls.Add(Me.txtCategorieIndividuale)
        Me.Controls.Add(Me.txtCategorieStaffette)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstTeam)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkApertaIndividuale)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFileIndividuale)
        Me.Controls.Add(Me.cmdIndividuale)
        Me.Controls.Add(Me.chkApertaStaffetta)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFileStaffetta)
        Me.Controls.Add(Me.cmdStaffetta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmClassificaTrofeoRegioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Classifica Trofeo Delle Regioni"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFileStaffetta As System.Windows.Forms.TextBox
    Friend WithEvents cmdStaffetta As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents chkApertaStaffetta As System.Windows.Forms.CheckBox
    Friend WithEvents chkApertaIndividuale As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFileIndividuale As System.Windows.Forms.TextBox
    Friend WithEvents cmdIndividuale As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstTeam As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCategorieStaffette As System.Windows.Forms.TextBox
    Friend WithEvents txtCategorieIndividuale As System.Windows.Forms.TextBox
    Friend WithEvents cmdEsportaPDF As System.Windows.Forms.Button
    Friend WithEvents cmdEsportaExcel As System.Windows.Forms.Button
    Friend WithEvents cmdSalvaConfig As System.Windows.Forms.Button
    Friend WithEvents cmdApri As System.Windows.Forms.Button
End Class
