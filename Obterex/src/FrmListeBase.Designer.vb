<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmListeBase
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbLista = New System.Windows.Forms.ComboBox()
        Me.lstAtleti = New System.Windows.Forms.ListView()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmbLista
        '
        Me.cmbLista.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbLista.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLista.Location = New System.Drawing.Point(12, 12)
        Me.cmbLista.Name = "cmbLista"
        Me.cmbLista.Size = New System.Drawing.Size(396, 21)
        Me.cmbLista.TabIndex = 0
        '
        'lstAtleti
        '
        Me.lstAtleti.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstAtleti.View = System.Windows.Forms.View.Details
        Me.lstAtleti.FullRowSelect = True
        Me.lstAtleti.Location = New System.Drawing.Point(12, 42)
        Me.lstAtleti.Name = "lstAtleti"
        Me.lstAtleti.Size = New System.Drawing.Size(396, 326)
        Me.lstAtleti.TabIndex = 1
        '
        'cmdImporta
        '
        Me.cmdImporta.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdImporta.Location = New System.Drawing.Point(222, 380)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(90, 28)
        Me.cmdImporta.TabIndex = 2
        Me.cmdImporta.Text = "Importa file..."
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdChiudi.Location = New System.Drawing.Point(318, 380)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(90, 28)
        Me.cmdChiudi.TabIndex = 3
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'FrmListeBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 420)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.lstAtleti)
        Me.Controls.Add(Me.cmbLista)
        Me.Name = "FrmListeBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Liste Base"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbLista As System.Windows.Forms.ComboBox
    Friend WithEvents lstAtleti As System.Windows.Forms.ListView
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
