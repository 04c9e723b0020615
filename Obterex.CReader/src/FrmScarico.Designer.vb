<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmScarico
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lvLetture = New System.Windows.Forms.ListView()
        Me.cmdAggiorna = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lvLetture.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvLetture.Columns.Add("Card", 70)
        Me.lvLetture.Columns.Add("Lettura", 70)
        Me.lvLetture.Columns.Add("Partenza", 70)
        Me.lvLetture.Columns.Add("Arrivo", 70)
        Me.lvLetture.Columns.Add("Punzonature", 400)
        Me.lvLetture.FullRowSelect = True
        Me.lvLetture.Location = New System.Drawing.Point(8, 8)
        Me.lvLetture.Name = "lvLetture"
        Me.lvLetture.Size = New System.Drawing.Size(684, 352)
        Me.lvLetture.View = System.Windows.Forms.View.Details
        Me.cmdAggiorna.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdAggiorna.Location = New System.Drawing.Point(607, 366)
        Me.cmdAggiorna.Name = "cmdAggiorna"
        Me.cmdAggiorna.Size = New System.Drawing.Size(85, 25)
        Me.cmdAggiorna.Text = "Aggiorna"
        Me.ClientSize = New System.Drawing.Size(700, 400)
        Me.Controls.Add(Me.lvLetture)
        Me.Controls.Add(Me.cmdAggiorna)
        Me.Name = "FrmScarico"
        Me.Text = "Controllo Punzonature"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lvLetture As System.Windows.Forms.ListView
    Friend WithEvents cmdAggiorna As System.Windows.Forms.Button
End Class
