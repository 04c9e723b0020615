<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIndirizziIp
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIndirizziIp))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAttivo = New System.Windows.Forms.Label()
        Me.lblSpento = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblIndirizzi = New System.Windows.Forms.Label()
        Me.cmdCopia = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "WebServer: "
        '
        'lblAttivo
        '
        Me.lblAttivo.AutoSize = True
        Me.lblAttivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAttivo.Location = New System.Drawing.Point(149, 9)
        Me.lblAttivo.Name = "lblAttivo"
        Me.lblAttivo.Size = New System.Drawing.Size(66, 25)
        Me.lblAttivo.TabIndex = 2
        Me.lblAttivo.Text = "Attivo"
        '
        'lblSpento
        '
        Me.lblSpento.AutoSize = True
        Me.lblSpento.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSpento.Location = New System.Drawing.Point(149, 9)
        Me.lblSpento.Name = "lblSpento"
        Me.lblSpento.Size = New System.Drawing.Size(80, 25)
        Me.lblSpento.TabIndex = 3
        Me.lblSpento.Text = "Spento"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Indirizzo: "
        '
        'lblIndirizzi
        '
        Me.lblIndirizzi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblIndirizzi.AutoSize = True
        Me.lblIndirizzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndirizzi.Location = New System.Drawing.Point(13, 67)
        Me.lblIndirizzi.Name = "lblIndirizzi"
        Me.lblIndirizzi.Size = New System.Drawing.Size(133, 80)
        Me.lblIndirizzi.TabIndex = 5
        Me.lblIndirizzi.Text = "http://192.168.0.1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://192.168.0.1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://192" & _
            ".168.0.1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://192.168.0.1"
        '
        'cmdCopia
        '
        Me.cmdCopia.Image = Global.Obterex.My.Resources.Resources.Copy
        Me.cmdCopia.Location = New System.Drawing.Point(292, 42)
        Me.cmdCopia.Name = "cmdCopia"
        Me.cmdCopia.Size = New System.Drawing.Size(25, 25)
        Me.cmdCopia.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdCopia, "Copia Indirizzi")
        Me.cmdCopia.UseVisualStyleBackColor = True
        '
        'cmdReset
        '
        Me.cmdReset.Image = CType(resources.GetObject("cmdReset.Image"), System.Drawing.Image)
        Me.cmdReset.Location = New System.Drawing.Point(292, 9)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(25, 25)
        Me.cmdReset.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmdReset, "Reset Server")
        Me.cmdReset.UseVisualStyleBackColor = True
        Me.cmdReset.Visible = False
        '
        'frmIndirizziIp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 151)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.cmdCopia)
        Me.Controls.Add(Me.lblIndirizzi)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSpento)
        Me.Controls.Add(Me.lblAttivo)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIndirizziIp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAttivo As System.Windows.Forms.Label
    Friend WithEvents lblSpento As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblIndirizzi As System.Windows.Forms.Label
    Friend WithEvents cmdCopia As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdReset As System.Windows.Forms.Button
End Class
