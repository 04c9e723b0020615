<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSelPunti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents LstPunti As System.Windows.Forms.ListBox
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'Nota: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.LstPunti = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(16, 200)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnulla.Size = New System.Drawing.Size(73, 25)
        Me.CmdAnnulla.TabIndex = 1
        Me.CmdAnnulla.Text = "&Annulla"
        Me.CmdAnnulla.UseVisualStyleBackColor = False
        '
        'LstPunti
        '
        Me.LstPunti.BackColor = System.Drawing.SystemColors.Window
        Me.LstPunti.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstPunti.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstPunti.Location = New System.Drawing.Point(16, 16)
        Me.LstPunti.Name = "LstPunti"
        Me.LstPunti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstPunti.Size = New System.Drawing.Size(73, 173)
        Me.LstPunti.Sorted = True
        Me.LstPunti.TabIndex = 0
        '
        'frmSelPunti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(109, 234)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.LstPunti)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelPunti"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selezione Punti"
        Me.ResumeLayout(False)

    End Sub
End Class
