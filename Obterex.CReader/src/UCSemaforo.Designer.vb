<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCSemaforo
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgSemaforo = New System.Windows.Forms.PictureBox()
        CType(Me.imgSemaforo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgSemaforo
        '
        Me.imgSemaforo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgSemaforo.Location = New System.Drawing.Point(0, 0)
        Me.imgSemaforo.Name = "imgSemaforo"
        Me.imgSemaforo.Size = New System.Drawing.Size(410, 143)
        Me.imgSemaforo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgSemaforo.TabIndex = 0
        Me.imgSemaforo.TabStop = False
        '
        'UCSemaforo
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.imgSemaforo)
        Me.Name = "UCSemaforo"
        Me.Size = New System.Drawing.Size(410, 143)
        CType(Me.imgSemaforo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents imgSemaforo As System.Windows.Forms.PictureBox

End Class
