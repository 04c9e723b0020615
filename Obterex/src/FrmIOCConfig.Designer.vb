<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIOCConfig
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
        Me.lblSport = New System.Windows.Forms.Label()
        Me.txtSport = New System.Windows.Forms.TextBox()
        Me.lblFooter = New System.Windows.Forms.Label()
        Me.txtFooter = New System.Windows.Forms.TextBox()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.txtLogo = New System.Windows.Forms.TextBox()
        Me.cmdLogo = New System.Windows.Forms.Button()
        Me.lblLogoSport = New System.Windows.Forms.Label()
        Me.txtLogoSport = New System.Windows.Forms.TextBox()
        Me.cmdLogoSport = New System.Windows.Forms.Button()
        Me.lblLogoSponsor = New System.Windows.Forms.Label()
        Me.txtLogoSponsor = New System.Windows.Forms.TextBox()
        Me.cmdLogoSponsor = New System.Windows.Forms.Button()
        Me.chkNomeFile = New System.Windows.Forms.CheckBox()
        Me.chkNonPartiti = New System.Windows.Forms.CheckBox()
        Me.chkCategoriaTitolo = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSport
        '
        Me.lblSport.Location = New System.Drawing.Point(12, 15)
        Me.lblSport.Name = "lblSport"
        Me.lblSport.Size = New System.Drawing.Size(95, 16)
        Me.lblSport.Text = "Sport"
        '
        'txtSport
        '
        Me.txtSport.Location = New System.Drawing.Point(110, 12)
        Me.txtSport.Name = "txtSport"
        Me.txtSport.Size = New System.Drawing.Size(300, 20)
        Me.txtSport.TabIndex = 0
        '
        'lblFooter
        '
        Me.lblFooter.Location = New System.Drawing.Point(12, 41)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Size = New System.Drawing.Size(95, 16)
        Me.lblFooter.Text = "Piè di pagina"
        '
        'txtFooter
        '
        Me.txtFooter.Location = New System.Drawing.Point(110, 38)
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.Size = New System.Drawing.Size(300, 20)
        Me.txtFooter.TabIndex = 1
        '
        'lblLogo
        '
        Me.lblLogo.Location = New System.Drawing.Point(12, 67)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(95, 16)
        Me.lblLogo.Text = "Logo"
        '
        'txtLogo
        '
        Me.txtLogo.Location = New System.Drawing.Point(110, 64)
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(262, 20)
        Me.txtLogo.TabIndex = 2
        '
        'cmdLogo
        '
        Me.cmdLogo.Location = New System.Drawing.Point(378, 63)
        Me.cmdLogo.Name = "cmdLogo"
        Me.cmdLogo.Size = New System.Drawing.Size(32, 22)
        Me.cmdLogo.TabIndex = 3
        Me.cmdLogo.Text = "..."
        Me.cmdLogo.UseVisualStyleBackColor = True
        '
        'lblLogoSport
        '
        Me.lblLogoSport.Location = New System.Drawing.Point(12, 93)
        Me.lblLogoSport.Name = "lblLogoSport"
        Me.lblLogoSport.Size = New System.Drawing.Size(95, 16)
        Me.lblLogoSport.Text = "Logo sport"
        '
        'txtLogoSport
        '
        Me.txtLogoSport.Location = New System.Drawing.Point(110, 90)
        Me.txtLogoSport.Name = "txtLogoSport"
        Me.txtLogoSport.Size = New System.Drawing.Size(262, 20)
        Me.txtLogoSport.TabIndex = 4
        '
        'cmdLogoSport
        '
        Me.cmdLogoSport.Location = New System.Drawing.Point(378, 89)
        Me.cmdLogoSport.Name = "cmdLogoSport"
        Me.cmdLogoSport.Size = New System.Drawing.Size(32, 22)
        Me.cmdLogoSport.TabIndex = 5
        Me.cmdLogoSport.Text = "..."
        Me.cmdLogoSport.UseVisualStyleBackColor = True
        '
        'lblLogoSponsor
        '
        Me.lblLogoSponsor.Location = New System.Drawing.Point(12, 119)
        Me.lblLogoSponsor.Name = "lblLogoSponsor"
        Me.lblLogoSponsor.Size = New System.Drawing.Size(95, 16)
        Me.lblLogoSponsor.Text = "Logo sponsor"
        '
        'txtLogoSponsor
        '
        Me.txtLogoSponsor.Location = New System.Drawing.Point(110, 116)
        Me.txtLogoSponsor.Name = "txtLogoSponsor"
        Me.txtLogoSponsor.Size = New System.Drawing.Size(262, 20)
        Me.txtLogoSponsor.TabIndex = 6
        '
        'cmdLogoSponsor
        '
        Me.cmdLogoSponsor.Location = New System.Drawing.Point(378, 115)
        Me.cmdLogoSponsor.Name = "cmdLogoSponsor"
        Me.cmdLogoSponsor.Size = New System.Drawing.Size(32, 22)
        Me.cmdLogoSponsor.TabIndex = 7
        Me.cmdLogoSponsor.Text = "..."
        Me.cmdLogoSponsor.UseVisualStyleBackColor = True
        '
        'chkNomeFile
        '
        Me.chkNomeFile.Location = New System.Drawing.Point(12, 146)
        Me.chkNomeFile.Name = "chkNomeFile"
        Me.chkNomeFile.Size = New System.Drawing.Size(398, 20)
        Me.chkNomeFile.TabIndex = 8
        Me.chkNomeFile.Text = "Chiedi il nome del file di stampa"
        Me.chkNomeFile.UseVisualStyleBackColor = True
        '
        'chkNonPartiti
        '
        Me.chkNonPartiti.Location = New System.Drawing.Point(12, 170)
        Me.chkNonPartiti.Name = "chkNonPartiti"
        Me.chkNonPartiti.Size = New System.Drawing.Size(398, 20)
        Me.chkNonPartiti.TabIndex = 9
        Me.chkNonPartiti.Text = "Stampa i non partiti"
        Me.chkNonPartiti.UseVisualStyleBackColor = True
        '
        'chkCategoriaTitolo
        '
        Me.chkCategoriaTitolo.Location = New System.Drawing.Point(12, 194)
        Me.chkCategoriaTitolo.Name = "chkCategoriaTitolo"
        Me.chkCategoriaTitolo.Size = New System.Drawing.Size(398, 20)
        Me.chkCategoriaTitolo.TabIndex = 10
        Me.chkCategoriaTitolo.Text = "Stampa la categoria nel titolo"
        Me.chkCategoriaTitolo.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(254, 224)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(335, 224)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 12
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'FrmIOCConfig
        '
        Me.CancelButton = Me.cmdAnnulla
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 259)
        Me.Controls.Add(Me.lblSport)
        Me.Controls.Add(Me.txtSport)
        Me.Controls.Add(Me.lblFooter)
        Me.Controls.Add(Me.txtFooter)
        Me.Controls.Add(Me.lblLogo)
        Me.Controls.Add(Me.txtLogo)
        Me.Controls.Add(Me.cmdLogo)
        Me.Controls.Add(Me.lblLogoSport)
        Me.Controls.Add(Me.txtLogoSport)
        Me.Controls.Add(Me.cmdLogoSport)
        Me.Controls.Add(Me.lblLogoSponsor)
        Me.Controls.Add(Me.txtLogoSponsor)
        Me.Controls.Add(Me.cmdLogoSponsor)
        Me.Controls.Add(Me.chkNomeFile)
        Me.Controls.Add(Me.chkNonPartiti)
        Me.Controls.Add(Me.chkCategoriaTitolo)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmIOCConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni Oris"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSport As System.Windows.Forms.Label
    Friend WithEvents txtSport As System.Windows.Forms.TextBox
    Friend WithEvents lblFooter As System.Windows.Forms.Label
    Friend WithEvents txtFooter As System.Windows.Forms.TextBox
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents cmdLogo As System.Windows.Forms.Button
    Friend WithEvents lblLogoSport As System.Windows.Forms.Label
    Friend WithEvents txtLogoSport As System.Windows.Forms.TextBox
    Friend WithEvents cmdLogoSport As System.Windows.Forms.Button
    Friend WithEvents lblLogoSponsor As System.Windows.Forms.Label
    Friend WithEvents txtLogoSponsor As System.Windows.Forms.TextBox
    Friend WithEvents cmdLogoSponsor As System.Windows.Forms.Button
    Friend WithEvents chkNomeFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkNonPartiti As System.Windows.Forms.CheckBox
    Friend WithEvents chkCategoriaTitolo As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
