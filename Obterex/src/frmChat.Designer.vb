<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChat))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMessaggio = New System.Windows.Forms.TextBox()
        Me.txtMain = New System.Windows.Forms.RichTextBox()
        Me.cmdInvia = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 238)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Messaggio"
        '
        'txtMessaggio
        '
        Me.txtMessaggio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessaggio.Location = New System.Drawing.Point(76, 235)
        Me.txtMessaggio.Name = "txtMessaggio"
        Me.txtMessaggio.Size = New System.Drawing.Size(258, 20)
        Me.txtMessaggio.TabIndex = 1
        '
        'txtMain
        '
        Me.txtMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMain.Location = New System.Drawing.Point(4, 2)
        Me.txtMain.Name = "txtMain"
        Me.txtMain.Size = New System.Drawing.Size(394, 228)
        Me.txtMain.TabIndex = 2
        Me.txtMain.Text = ""
        '
        'cmdInvia
        '
        Me.cmdInvia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInvia.Location = New System.Drawing.Point(340, 233)
        Me.cmdInvia.Name = "cmdInvia"
        Me.cmdInvia.Size = New System.Drawing.Size(58, 23)
        Me.cmdInvia.TabIndex = 3
        Me.cmdInvia.Text = "Invia"
        Me.cmdInvia.UseVisualStyleBackColor = True
        '
        'frmChat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 261)
        Me.Controls.Add(Me.cmdInvia)
        Me.Controls.Add(Me.txtMain)
        Me.Controls.Add(Me.txtMessaggio)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmChat"
        Me.Text = "Chat"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMessaggio As System.Windows.Forms.TextBox
    Friend WithEvents txtMain As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdInvia As System.Windows.Forms.Button

End Class
