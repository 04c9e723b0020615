<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCSemaforo
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents _Led_2 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents _Led_1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents _Led_0 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Base As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me._Led_2 = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me._Led_1 = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me._Led_0 = New Microsoft.VisualBasic.PowerPacks.OvalShape
        Me.Base = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.SuspendLayout()
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me._Led_2, Me._Led_1, Me._Led_0, Me.Base})
        Me.ShapeContainer1.Size = New System.Drawing.Size(439, 240)
        Me.ShapeContainer1.TabIndex = 0
        Me.ShapeContainer1.TabStop = False
        '
        '_Led_2
        '
        Me._Led_2.BackColor = System.Drawing.SystemColors.Window
        Me._Led_2.BorderColor = System.Drawing.Color.Black
        Me._Led_2.FillColor = System.Drawing.Color.Red
        Me._Led_2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me._Led_2.Location = New System.Drawing.Point(296, 56)
        Me._Led_2.Name = "_Led_2"
        Me._Led_2.Size = New System.Drawing.Size(97, 97)
        '
        '_Led_1
        '
        Me._Led_1.BackColor = System.Drawing.SystemColors.Window
        Me._Led_1.BorderColor = System.Drawing.Color.Black
        Me._Led_1.FillColor = System.Drawing.Color.Red
        Me._Led_1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me._Led_1.Location = New System.Drawing.Point(176, 56)
        Me._Led_1.Name = "_Led_1"
        Me._Led_1.Size = New System.Drawing.Size(97, 97)
        '
        '_Led_0
        '
        Me._Led_0.BackColor = System.Drawing.SystemColors.Window
        Me._Led_0.BorderColor = System.Drawing.Color.Black
        Me._Led_0.FillColor = System.Drawing.Color.Red
        Me._Led_0.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me._Led_0.Location = New System.Drawing.Point(48, 56)
        Me._Led_0.Name = "_Led_0"
        Me._Led_0.Size = New System.Drawing.Size(97, 97)
        '
        'Base
        '
        Me.Base.BackColor = System.Drawing.SystemColors.Window
        Me.Base.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Base.CornerRadius = 16
        Me.Base.FillColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Base.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Base.Location = New System.Drawing.Point(16, 40)
        Me.Base.Name = "Base"
        Me.Base.Size = New System.Drawing.Size(400, 134)
        '
        'UCSemaforo
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "UCSemaforo"
        Me.Size = New System.Drawing.Size(439, 240)
        Me.ResumeLayout(False)

    End Sub

End Class
