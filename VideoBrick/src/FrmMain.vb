' Holds part of the main form's state: a FileVisual created with each form, a file path, a
' DatiControllo value and references to three other forms.
Imports VideoBrick
Imports ESA.Glb, ESA.myCst

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public File As New FileVisual
    ''' <summary>
    ''' Shared, so every frmMain instance uses one bitmap.
    ''' </summary>
    Public Shared SponsorObterex As System.Drawing.Bitmap

    Private StrPercorsoFile As String

    Private FrmVisual As FrmVisual
    Private FrmVisualManual As FrmVisualManual
    Private FrmControlPanel As frmControlPanel
    Private Schermata As DatiControllo

End Class
