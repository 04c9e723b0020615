<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAutoPrint
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstCategorie As System.Windows.Forms.ListBox
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents cmdStampante As System.Windows.Forms.Button
    Friend WithEvents lblStampante As System.Windows.Forms.Label
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lstCategorie = New System.Windows.Forms.ListBox()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.cmdStampante = New System.Windows.Forms.Button()
        Me.lblStampante = New System.Windows.Forms.Label()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lstCategorie.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.lstCategorie.IntegralHeight = False
        Me.lstCategorie.Location = New System.Drawing.Point(12, 12)
        Me.lstCategorie.Size = New System.Drawing.Size(300, 300)
        Me.cmdStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!)
        Me.cmdStampa.Location = New System.Drawing.Point(324, 12)
        Me.cmdStampa.Size = New System.Drawing.Size(150, 60)
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampante.Location = New System.Drawing.Point(324, 84)
        Me.cmdStampante.Size = New System.Drawing.Size(150, 25)
        Me.cmdStampante.Text = "Stampante..."
        Me.lblStampante.Location = New System.Drawing.Point(324, 114)
        Me.lblStampante.Size = New System.Drawing.Size(150, 40)
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(324, 287)
        Me.cmdChiudi.Size = New System.Drawing.Size(150, 25)
        Me.cmdChiudi.Text = "Chiudi"
        Me.Controls.Add(Me.lstCategorie)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.cmdStampante)
        Me.Controls.Add(Me.lblStampante)
        Me.Controls.Add(Me.cmdChiudi)
        Me.AcceptButton = Me.cmdStampa
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(486, 324)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Self Service Stampa"
        Me.ResumeLayout(False)
    End Sub
End Class
