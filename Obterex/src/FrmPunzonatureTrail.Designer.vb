<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPunzonatureTrail
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPunzonatureTrail))
		Me.ListPunti = New System.Windows.Forms.ListView
		Me.cIcon = New System.Windows.Forms.ColumnHeader
		Me.cPunto = New System.Windows.Forms.ColumnHeader
		Me.cSplit = New System.Windows.Forms.ColumnHeader
		Me.cTotale = New System.Windows.Forms.ColumnHeader
		Me.Lanterne = New System.Windows.Forms.ImageList(Me.components)
		Me.SuspendLayout()
		'
		'ListPunti
		'
		Me.ListPunti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				  Or System.Windows.Forms.AnchorStyles.Left) _
				  Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.ListPunti.BackColor = System.Drawing.SystemColors.Window
		Me.ListPunti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cIcon, Me.cPunto, Me.cSplit, Me.cTotale})
		Me.ListPunti.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ListPunti.FullRowSelect = True
		Me.ListPunti.GridLines = True
		Me.ListPunti.HideSelection = False
		Me.ListPunti.Location = New System.Drawing.Point(1, 3)
		Me.ListPunti.Name = "ListPunti"
		Me.ListPunti.Size = New System.Drawing.Size(260, 355)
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
		'
		'cTotale
		'
		Me.cTotale.Text = "Risposta"
		Me.cTotale.Width = 120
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
		'FrmPunzonatureTrail
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(264, 360)
		Me.Controls.Add(Me.ListPunti)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "FrmPunzonatureTrail"
		Me.Text = "Punzonature"
		Me.TopMost = True
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents ListPunti As System.Windows.Forms.ListView
	Friend WithEvents cIcon As System.Windows.Forms.ColumnHeader
	Friend WithEvents cPunto As System.Windows.Forms.ColumnHeader
	Friend WithEvents cSplit As System.Windows.Forms.ColumnHeader
	Friend WithEvents cTotale As System.Windows.Forms.ColumnHeader
	Public WithEvents Lanterne As System.Windows.Forms.ImageList
#End Region
End Class
