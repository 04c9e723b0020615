<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStampaTrailGSS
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

    'Richiesto da Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStampaTrailGSS))
        Me.cmbOpen1 = New System.Windows.Forms.ComboBox()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbParaD1 = New System.Windows.Forms.ComboBox()
        Me.cmbParaH1 = New System.Windows.Forms.ComboBox()
        Me.cmbParaH2 = New System.Windows.Forms.ComboBox()
        Me.cmbParaD2 = New System.Windows.Forms.ComboBox()
        Me.cmbOpen2 = New System.Windows.Forms.ComboBox()
        Me.chkEsporta1 = New System.Windows.Forms.CheckBox()
        Me.chkEsporta2 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupTipo = New System.Windows.Forms.GroupBox()
        Me.optMigliorPunteggio = New System.Windows.Forms.RadioButton()
        Me.optMiglioriPosizioni = New System.Windows.Forms.RadioButton()
        Me.GroupTipo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbOpen1
        '
        Me.cmbOpen1.FormattingEnabled = True
        Me.cmbOpen1.Location = New System.Drawing.Point(135, 33)
        Me.cmbOpen1.Name = "cmbOpen1"
        Me.cmbOpen1.Size = New System.Drawing.Size(125, 21)
        Me.cmbOpen1.TabIndex = 11
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(351, 93)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(75, 23)
        Me.cmdStampa.TabIndex = 50
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(447, 93)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "Esci"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbParaD1
        '
        Me.cmbParaD1.FormattingEnabled = True
        Me.cmbParaD1.Location = New System.Drawing.Point(266, 33)
        Me.cmbParaD1.Name = "cmbParaD1"
        Me.cmbParaD1.Size = New System.Drawing.Size(125, 21)
        Me.cmbParaD1.TabIndex = 12
        '
        'cmbParaH1
        '
        Me.cmbParaH1.FormattingEnabled = True
        Me.cmbParaH1.Location = New System.Drawing.Point(397, 33)
        Me.cmbParaH1.Name = "cmbParaH1"
        Me.cmbParaH1.Size = New System.Drawing.Size(125, 21)
        Me.cmbParaH1.TabIndex = 13
        '
        'cmbParaH2
        '
        Me.cmbParaH2.FormattingEnabled = True
        Me.cmbParaH2.Location = New System.Drawing.Point(397, 60)
        Me.cmbParaH2.Name = "cmbParaH2"
        Me.cmbParaH2.Size = New System.Drawing.Size(125, 21)
        Me.cmbParaH2.TabIndex = 24
        '
        'cmbParaD2
        '
        Me.cmbParaD2.FormattingEnabled = True
        Me.cmbParaD2.Location = New System.Drawing.Point(266, 60)
        Me.cmbParaD2.Name = "cmbParaD2"
        Me.cmbParaD2.Size = New System.Drawing.Size(125, 21)
        Me.cmbParaD2.TabIndex = 23
        '
        'cmbOpen2
        '
        Me.cmbOpen2.FormattingEnabled = True
        Me.cmbOpen2.Location = New System.Drawing.Point(135, 60)
        Me.cmbOpen2.Name = "cmbOpen2"
        Me.cmbOpen2.Size = New System.Drawing.Size(125, 21)
        Me.cmbOpen2.TabIndex = 22
        '
        'chkEsporta1
        '
        Me.chkEsporta1.AutoSize = True
        Me.chkEsporta1.Location = New System.Drawing.Point(58, 36)
        Me.chkEsporta1.Name = "chkEsporta1"
        Me.chkEsporta1.Size = New System.Drawing.Size(62, 17)
        Me.chkEsporta1.TabIndex = 10
        Me.chkEsporta1.Text = "Esporta"
        Me.chkEsporta1.UseVisualStyleBackColor = True
        '
        'chkEsporta2
        '
        Me.chkEsporta2.AutoSize = True
        Me.chkEsporta2.Location = New System.Drawing.Point(58, 62)
        Me.chkEsporta2.Name = "chkEsporta2"
        Me.chkEsporta2.Size = New System.Drawing.Size(62, 17)
        Me.chkEsporta2.TabIndex = 21
        Me.chkEsporta2.Text = "Esporta"
        Me.chkEsporta2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "1° Grado"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "2° Grado"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(132, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Open"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(263, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Paralimpici DIR-C21"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(394, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "Paralimpici HF"
        '
        'GroupTipo
        '
        Me.GroupTipo.Controls.Add(Me.optMigliorPunteggio)
        Me.GroupTipo.Controls.Add(Me.optMiglioriPosizioni)
        Me.GroupTipo.Location = New System.Drawing.Point(12, 85)
        Me.GroupTipo.Name = "GroupTipo"
        Me.GroupTipo.Size = New System.Drawing.Size(287, 45)
        Me.GroupTipo.TabIndex = 55
        Me.GroupTipo.TabStop = False
        Me.GroupTipo.Text = "TIpo Classifica"
        Me.GroupTipo.Visible = False
        '
        'optMigliorPunteggio
        '
        Me.optMigliorPunteggio.AutoSize = True
        Me.optMigliorPunteggio.Location = New System.Drawing.Point(136, 19)
        Me.optMigliorPunteggio.Name = "optMigliorPunteggio"
        Me.optMigliorPunteggio.Size = New System.Drawing.Size(111, 17)
        Me.optMigliorPunteggio.TabIndex = 1
        Me.optMigliorPunteggio.Text = "Punteggio migliore"
        Me.optMigliorPunteggio.UseVisualStyleBackColor = True
        '
        'optMiglioriPosizioni
        '
        Me.optMiglioriPosizioni.AutoSize = True
        Me.optMiglioriPosizioni.Checked = True
        Me.optMiglioriPosizioni.Location = New System.Drawing.Point(7, 19)
        Me.optMiglioriPosizioni.Name = "optMiglioriPosizioni"
        Me.optMiglioriPosizioni.Size = New System.Drawing.Size(100, 17)
        Me.optMiglioriPosizioni.TabIndex = 0
        Me.optMiglioriPosizioni.TabStop = True
        Me.optMiglioriPosizioni.Text = "Posizioni migliori"
        Me.optMiglioriPosizioni.UseVisualStyleBackColor = True
        '
        'FrmStampaTrailGSS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 125)
        Me.Controls.Add(Me.GroupTipo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkEsporta2)
        Me.Controls.Add(Me.chkEsporta1)
        Me.Controls.Add(Me.cmbParaH2)
        Me.Controls.Add(Me.cmbParaD2)
        Me.Controls.Add(Me.cmbOpen2)
        Me.Controls.Add(Me.cmbParaH1)
        Me.Controls.Add(Me.cmbParaD1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.cmbOpen1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmStampaTrailGSS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Trail GSS"
        Me.GroupTipo.ResumeLayout(False)
        Me.GroupTipo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbOpen1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbParaD1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbParaH1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbParaH2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbParaD2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbOpen2 As System.Windows.Forms.ComboBox
    Friend WithEvents chkEsporta1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkEsporta2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupTipo As System.Windows.Forms.GroupBox
    Friend WithEvents optMigliorPunteggio As System.Windows.Forms.RadioButton
    Friend WithEvents optMiglioriPosizioni As System.Windows.Forms.RadioButton
End Class
