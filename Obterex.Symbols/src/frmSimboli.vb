Imports Obterex.Reader
Imports Obterex.Engine

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmSimboli
    Inherits System.Windows.Forms.Form

    'Requis par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolTip1 is Public while the other controls are Friend. The class itself is Friend, so code
    ''' outside this assembly still cannot reach it.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' A class-level Dim is Private, and Punti stays Nothing until it is assigned. Code that uses
    ''' it must create it or check it first.
    ''' </summary>
    Dim Punti As FrmPunti

    'Griglia C1

    'Griglia D1...

    'Griglia E1...

    'Griglia F1...

    'Griglia G1...

    'Griglia H1...

End Class
