<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPunzonatureToePunch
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPunzonatureToePunch))
        Me.ListPunti = New System.Windows.Forms.ListView()
        Me.cIcon = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cPunto = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cSplit = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cTotale = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Lanterne = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdCancella = New System.Windows.Forms.Button()
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.cRisposta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'ListPunti
        '
        Me.ListPunti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListPunti.BackColor = System.Drawing.SystemColors.Window
        Me.ListPunti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cIcon, Me.cPunto, Me.cSplit, Me.cTotale, Me.cRisposta})
        Me.ListPunti.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListPunti.FullRowSelect = True
        Me.ListPunti.GridLines = True
        Me.ListPunti.HideSelection = False
        Me.ListPunti.Location = New System.Drawing.Point(1, 3)
        Me.ListPunti.Name = "ListPunti"
        Me.ListPunti.Size = New System.Drawing.Size(404, 323)
        Me.ListPunti.SmallImageList = Me.Lanterne
        Me.ListPunti.TabIndex = 120
        Me.ListPunti.UseCompatibleStateImageBehavior = False
        Me.ListPunti.View = System.Windows.Forms.View.Details
        '
        'cIcon
        '
        Me.cIcon.Text = ""
        Me.cIcon.Width = 22
        '
        'cPunto
        '
        Me.cPunto.Text = "Punto"
        Me.cPunto.Width = 40
        '
        'cSplit
        '
        Me.cSplit.Text = "Tempo"
        Me.cSplit.Width = 80
        '
        'cTotale
        '
        Me.cTotale.Text = "Errore"
        Me.cTotale.Width = 190
        '
        'Lanterne
        '
        Me.Lanterne.ImageStream = CType(resources.GetObject("Lanterne.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Lanterne.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lanterne.Images.SetKeyName(0, "Lanterna")
        Me.Lanterne.Images.SetKeyName(1, "Ok")
        Me.Lanterne.Images.SetKeyName(2, "Attenzione")
        Me.Lanterne.Images.SetKeyName(3, "Question")
        Me.Lanterne.Images.SetKeyName(4, "Errore")
        Me.Lanterne.Images.SetKeyName(5, "Doppia")
        Me.Lanterne.Images.SetKeyName(6, "Start")
        Me.Lanterne.Images.SetKeyName(7, "Stop")
        '
        'cmdCancella
        '
        Me.cmdCancella.Location = New System.Drawing.Point(12, 332)
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancella.TabIndex = 121
        Me.cmdCancella.Text = "Cancella"
        Me.cmdCancella.UseVisualStyleBackColor = True
        '
        'cmdEsci
        '
        Me.cmdEsci.Location = New System.Drawing.Point(321, 332)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsci.TabIndex = 122
        Me.cmdEsci.Text = "Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'cRisposta
        '
        Me.cRisposta.Text = "Risposta"
        '
        'FrmPunzonatureToePunch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 360)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.cmdCancella)
        Me.Controls.Add(Me.ListPunti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmPunzonatureToePunch"
        Me.Text = "Warning ANT"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents ListPunti As System.Windows.Forms.ListView
    Friend WithEvents cIcon As System.Windows.Forms.ColumnHeader
    Friend WithEvents cPunto As System.Windows.Forms.ColumnHeader
    Friend WithEvents cSplit As System.Windows.Forms.ColumnHeader
    Friend WithEvents cTotale As System.Windows.Forms.ColumnHeader
    Public WithEvents Lanterne As System.Windows.Forms.ImageList
    Friend WithEvents cmdCancella As System.Windows.Forms.Button
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents cRisposta As System.Windows.Forms.ColumnHeader
End Class
