<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPlugin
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPlugin))
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdAnnulla = New System.Windows.Forms.Button
        Me.lblDll = New System.Windows.Forms.Label
        Me.txtDll = New System.Windows.Forms.TextBox
        Me.cmdDll = New System.Windows.Forms.Button
        Me.txtClasse = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDescrizione = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(275, 130)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(356, 130)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 5
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'lblDll
        '
        Me.lblDll.AutoSize = True
        Me.lblDll.Location = New System.Drawing.Point(13, 13)
        Me.lblDll.Name = "lblDll"
        Me.lblDll.Size = New System.Drawing.Size(19, 13)
        Me.lblDll.TabIndex = 6
        Me.lblDll.Text = "Dll"
        '
        'txtDll
        '
        Me.txtDll.Location = New System.Drawing.Point(16, 30)
        Me.txtDll.Name = "txtDll"
        Me.txtDll.Size = New System.Drawing.Size(386, 20)
        Me.txtDll.TabIndex = 7
        '
        'cmdDll
        '
        Me.cmdDll.Location = New System.Drawing.Point(409, 30)
        Me.cmdDll.Name = "cmdDll"
        Me.cmdDll.Size = New System.Drawing.Size(31, 23)
        Me.cmdDll.TabIndex = 8
        Me.cmdDll.Text = "..."
        Me.cmdDll.UseVisualStyleBackColor = True
        '
        'txtClasse
        '
        Me.txtClasse.Location = New System.Drawing.Point(16, 70)
        Me.txtClasse.Name = "txtClasse"
        Me.txtClasse.Size = New System.Drawing.Size(243, 20)
        Me.txtClasse.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "NameSpace Classe"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Location = New System.Drawing.Point(16, 110)
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(121, 20)
        Me.txtDescrizione.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Descrizione Menù"
        '
        'FrmPlugin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 162)
        Me.Controls.Add(Me.txtDescrizione)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtClasse)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdDll)
        Me.Controls.Add(Me.txtDll)
        Me.Controls.Add(Me.lblDll)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPlugin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Plugin"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents lblDll As System.Windows.Forms.Label
    Friend WithEvents txtDll As System.Windows.Forms.TextBox
    Friend WithEvents cmdDll As System.Windows.Forms.Button
    Friend WithEvents txtClasse As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
