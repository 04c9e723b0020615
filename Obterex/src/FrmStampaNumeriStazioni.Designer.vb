<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStampaNumeriStazioni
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
        Me.lblDa = New System.Windows.Forms.Label()
        Me.nudDa = New System.Windows.Forms.NumericUpDown()
        Me.lblA = New System.Windows.Forms.Label()
        Me.nudA = New System.Windows.Forms.NumericUpDown()
        Me.chkSoloUsate = New System.Windows.Forms.CheckBox()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDa
        '
        Me.lblDa.Location = New System.Drawing.Point(12, 15)
        Me.lblDa.Name = "lblDa"
        Me.lblDa.Size = New System.Drawing.Size(60, 16)
        Me.lblDa.Text = "Dal numero"
        '
        'nudDa
        '
        Me.nudDa.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudDa.Value = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudDa.Location = New System.Drawing.Point(80, 12)
        Me.nudDa.Name = "nudDa"
        Me.nudDa.Size = New System.Drawing.Size(70, 20)
        Me.nudDa.TabIndex = 0
        '
        'lblA
        '
        Me.lblA.Location = New System.Drawing.Point(165, 15)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(60, 16)
        Me.lblA.Text = "al numero"
        '
        'nudA
        '
        Me.nudA.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudA.Value = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudA.Location = New System.Drawing.Point(230, 12)
        Me.nudA.Name = "nudA"
        Me.nudA.Size = New System.Drawing.Size(70, 20)
        Me.nudA.TabIndex = 1
        '
        'chkSoloUsate
        '
        Me.chkSoloUsate.Checked = True
        Me.chkSoloUsate.Location = New System.Drawing.Point(12, 42)
        Me.chkSoloUsate.Name = "chkSoloUsate"
        Me.chkSoloUsate.Size = New System.Drawing.Size(288, 20)
        Me.chkSoloUsate.TabIndex = 2
        Me.chkSoloUsate.Text = "Solo i punti dei percorsi"
        Me.chkSoloUsate.UseVisualStyleBackColor = True
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(144, 72)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(75, 23)
        Me.cmdStampa.TabIndex = 3
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(225, 72)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 4
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'FrmStampaNumeriStazioni
        '
        Me.CancelButton = Me.cmdAnnulla
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 107)
        Me.Controls.Add(Me.lblDa)
        Me.Controls.Add(Me.nudDa)
        Me.Controls.Add(Me.lblA)
        Me.Controls.Add(Me.nudA)
        Me.Controls.Add(Me.chkSoloUsate)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmStampaNumeriStazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Numeri Stazioni"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDa As System.Windows.Forms.Label
    Friend WithEvents nudDa As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents nudA As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSoloUsate As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
