<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGriglieGSS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGriglieGSS))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRegioniTrovate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udDistacco = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSuggerito = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        CType(Me.udDistacco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Regioni Trovate: "
        '
        'lblRegioniTrovate
        '
        Me.lblRegioniTrovate.AutoSize = True
        Me.lblRegioniTrovate.Location = New System.Drawing.Point(120, 21)
        Me.lblRegioniTrovate.Name = "lblRegioniTrovate"
        Me.lblRegioniTrovate.Size = New System.Drawing.Size(19, 13)
        Me.lblRegioniTrovate.TabIndex = 1
        Me.lblRegioniTrovate.Text = "21"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(222, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Minuti di distacco (atleti della stessa regione): "
        '
        'udDistacco
        '
        Me.udDistacco.Location = New System.Drawing.Point(30, 61)
        Me.udDistacco.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.udDistacco.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udDistacco.Name = "udDistacco"
        Me.udDistacco.Size = New System.Drawing.Size(52, 20)
        Me.udDistacco.TabIndex = 3
        Me.udDistacco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udDistacco.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(103, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Suggerito:"
        '
        'lblSuggerito
        '
        Me.lblSuggerito.AutoSize = True
        Me.lblSuggerito.Location = New System.Drawing.Point(164, 63)
        Me.lblSuggerito.Name = "lblSuggerito"
        Me.lblSuggerito.Size = New System.Drawing.Size(19, 13)
        Me.lblSuggerito.TabIndex = 5
        Me.lblSuggerito.Text = "15"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(47, 87)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Text = "Crea Griglie"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(184, 87)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 7
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'FrmGriglieGSS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 126)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblSuggerito)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.udDistacco)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblRegioniTrovate)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGriglieGSS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Griglie Finale CS"
        CType(Me.udDistacco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRegioniTrovate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udDistacco As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSuggerito As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
