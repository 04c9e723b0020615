<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCheckYesNoMsgBox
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
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCheckYesNoMsgBox))
        Me.cmdYes = New System.Windows.Forms.Button()
        Me.chkNonMostrare = New System.Windows.Forms.CheckBox()
        Me.lblMessaggio = New System.Windows.Forms.Label()
        Me.cmdNo = New System.Windows.Forms.Button()
        Me.SuspendLayout
        '
        'cmdYes
        '
        Me.cmdYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.cmdYes.Location = New System.Drawing.Point(71, 89)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(75, 23)
        Me.cmdYes.TabIndex = 0
        Me.cmdYes.Text = "Sì"
        Me.cmdYes.UseVisualStyleBackColor = true
        '
        'chkNonMostrare
        '
        Me.chkNonMostrare.AutoSize = true
        Me.chkNonMostrare.Location = New System.Drawing.Point(22, 63)
        Me.chkNonMostrare.Name = "chkNonMostrare"
        Me.chkNonMostrare.Size = New System.Drawing.Size(194, 17)
        Me.chkNonMostrare.TabIndex = 1
        Me.chkNonMostrare.Text = "Non mostrare più questo messaggio"
        Me.chkNonMostrare.UseVisualStyleBackColor = true
        '
        'lblMessaggio
        '
        Me.lblMessaggio.Location = New System.Drawing.Point(22, 9)
        Me.lblMessaggio.Name = "lblMessaggio"
        Me.lblMessaggio.Size = New System.Drawing.Size(354, 51)
        Me.lblMessaggio.TabIndex = 2
        Me.lblMessaggio.Text = "Messaggio"
        '
        'cmdNo
        '
        Me.cmdNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.cmdNo.Location = New System.Drawing.Point(241, 89)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(75, 23)
        Me.cmdNo.TabIndex = 3
        Me.cmdNo.Text = "No"
        Me.cmdNo.UseVisualStyleBackColor = true
        '
        'FrmCheckYesNoMsgBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 124)
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.lblMessaggio)
        Me.Controls.Add(Me.chkNonMostrare)
        Me.Controls.Add(Me.cmdYes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FrmCheckYesNoMsgBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(false)
        Me.PerformLayout
    End Sub
    Friend WithEvents cmdYes As System.Windows.Forms.Button
    Friend WithEvents chkNonMostrare As System.Windows.Forms.CheckBox
    Friend WithEvents lblMessaggio As System.Windows.Forms.Label
    Friend WithEvents cmdNo As System.Windows.Forms.Button
End Class
