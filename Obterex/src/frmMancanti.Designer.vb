<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMancanti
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMancanti))
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.lblArrivati = New System.Windows.Forms.Label()
    Me.lblMancanti = New System.Windows.Forms.Label()
    Me.cmdPrint = New System.Windows.Forms.Button()
    Me.cmdRefresh = New System.Windows.Forms.Button()
    Me.lblSJh = New System.Windows.Forms.Label()
    Me.lblSJ = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(12, 13)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(132, 31)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Mancanti:"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(12, 61)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(107, 31)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Arrivati:"
    '
    'lblArrivati
    '
    Me.lblArrivati.AutoSize = True
    Me.lblArrivati.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblArrivati.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblArrivati.Location = New System.Drawing.Point(161, 61)
    Me.lblArrivati.Name = "lblArrivati"
    Me.lblArrivati.Size = New System.Drawing.Size(52, 31)
    Me.lblArrivati.TabIndex = 3
    Me.lblArrivati.Text = "0/0"
    '
    'lblMancanti
    '
    Me.lblMancanti.AutoSize = True
    Me.lblMancanti.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblMancanti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.lblMancanti.Location = New System.Drawing.Point(161, 13)
    Me.lblMancanti.Name = "lblMancanti"
    Me.lblMancanti.Size = New System.Drawing.Size(74, 31)
    Me.lblMancanti.TabIndex = 2
    Me.lblMancanti.Text = "0 + 0"
    '
    'cmdPrint
    '
    Me.cmdPrint.Image = Global.Obterex.My.Resources.Resources.Print
    Me.cmdPrint.Location = New System.Drawing.Point(238, 95)
    Me.cmdPrint.Name = "cmdPrint"
    Me.cmdPrint.Size = New System.Drawing.Size(37, 34)
    Me.cmdPrint.TabIndex = 5
    Me.cmdPrint.UseVisualStyleBackColor = True
    '
    'cmdRefresh
    '
    Me.cmdRefresh.Image = Global.Obterex.My.Resources.Resources.Refresh
    Me.cmdRefresh.Location = New System.Drawing.Point(281, 95)
    Me.cmdRefresh.Name = "cmdRefresh"
    Me.cmdRefresh.Size = New System.Drawing.Size(37, 34)
    Me.cmdRefresh.TabIndex = 4
    Me.cmdRefresh.UseVisualStyleBackColor = True
    '
    'lblSJh
    '
    Me.lblSJh.AutoSize = True
    Me.lblSJh.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSJh.Location = New System.Drawing.Point(2, 105)
    Me.lblSJh.Name = "lblSJh"
    Me.lblSJh.Size = New System.Drawing.Size(36, 24)
    Me.lblSJh.TabIndex = 6
    Me.lblSJh.Text = "SJ:"
    Me.lblSJh.Visible = False
    '
    'lblSJ
    '
    Me.lblSJ.AutoSize = True
    Me.lblSJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblSJ.ForeColor = System.Drawing.Color.Green
    Me.lblSJ.Location = New System.Drawing.Point(44, 105)
    Me.lblSJ.Name = "lblSJ"
    Me.lblSJ.Size = New System.Drawing.Size(35, 24)
    Me.lblSJ.TabIndex = 7
    Me.lblSJ.Text = "0/0"
    Me.lblSJ.Visible = False
    '
    'frmMancanti
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(320, 133)
    Me.Controls.Add(Me.lblSJ)
    Me.Controls.Add(Me.lblSJh)
    Me.Controls.Add(Me.cmdPrint)
    Me.Controls.Add(Me.cmdRefresh)
    Me.Controls.Add(Me.lblArrivati)
    Me.Controls.Add(Me.lblMancanti)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmMancanti"
    Me.ResumeLayout(False)
    Me.PerformLayout

End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblArrivati As System.Windows.Forms.Label
    Friend WithEvents lblMancanti As System.Windows.Forms.Label
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents lblSJh As System.Windows.Forms.Label
    Friend WithEvents lblSJ As System.Windows.Forms.Label
End Class
