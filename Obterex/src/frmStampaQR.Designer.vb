<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaQR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaQR))
        Me.cmdStampa = New System.Windows.Forms.Button
        Me.cmdAnnulla = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtIntestazione = New System.Windows.Forms.TextBox
        Me.txtLinkQR = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLink = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdTools = New DevAge.Windows.Forms.ButtonMultiSelection
        Me.SuspendLayout()
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(228, 148)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(75, 23)
        Me.cmdStampa.TabIndex = 20
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(309, 148)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 21
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Intestazione"
        '
        'txtIntestazione
        '
        Me.txtIntestazione.Location = New System.Drawing.Point(16, 30)
        Me.txtIntestazione.Name = "txtIntestazione"
        Me.txtIntestazione.Size = New System.Drawing.Size(369, 20)
        Me.txtIntestazione.TabIndex = 1
        '
        'txtLinkQR
        '
        Me.txtLinkQR.Location = New System.Drawing.Point(16, 70)
        Me.txtLinkQR.Name = "txtLinkQR"
        Me.txtLinkQR.Size = New System.Drawing.Size(369, 20)
        Me.txtLinkQR.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Link QR"
        '
        'txtLink
        '
        Me.txtLink.Location = New System.Drawing.Point(15, 110)
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Size = New System.Drawing.Size(369, 20)
        Me.txtLink.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Link Testo"
        '
        'cmdTools
        '
        Me.cmdTools.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTools.BackColor = System.Drawing.Color.Transparent
        Me.cmdTools.CausesValidation = False
        Me.cmdTools.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdTools.Image = CType(resources.GetObject("cmdTools.Image"), System.Drawing.Image)
        Me.cmdTools.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdTools.Location = New System.Drawing.Point(16, 147)
        Me.cmdTools.Mode = DevAge.Windows.Forms.ButtonMultiSelectionMode.OpenAndDropDownList
        Me.cmdTools.Name = "cmdTools"
        Me.cmdTools.Size = New System.Drawing.Size(41, 24)
        Me.cmdTools.TabIndex = 4
        Me.cmdTools.Text = "                         "
        Me.cmdTools.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmStampaQR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 184)
        Me.Controls.Add(Me.cmdTools)
        Me.Controls.Add(Me.txtLink)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtLinkQR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtIntestazione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdStampa)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaQR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa QR"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIntestazione As System.Windows.Forms.TextBox
    Friend WithEvents txtLinkQR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLink As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cmdTools As DevAge.Windows.Forms.ButtonMultiSelection
End Class
