<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblSito As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblSito = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblTitolo.Font = New System.Drawing.Font("Verdana", 16.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitolo.Location = New System.Drawing.Point(12, 12)
        Me.lblTitolo.Size = New System.Drawing.Size(300, 36)
        Me.lblTitolo.Text = "Obterex Symbols"
        Me.lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblVersion.Location = New System.Drawing.Point(12, 54)
        Me.lblVersion.Size = New System.Drawing.Size(300, 18)
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCopyright.Location = New System.Drawing.Point(12, 76)
        Me.lblCopyright.Size = New System.Drawing.Size(300, 18)
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSito.Location = New System.Drawing.Point(12, 98)
        Me.lblSito.Size = New System.Drawing.Size(300, 18)
        Me.lblSito.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(125, 126)
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.Text = "Ok"
        Me.AcceptButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(324, 161)
        Me.Controls.Add(Me.lblTitolo)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblSito)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Informazioni su Obterex Symbols"
        Me.ResumeLayout(False)
    End Sub
End Class
