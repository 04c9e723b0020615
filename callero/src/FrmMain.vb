' Declares the main window's controls as fields of the form: menu items and separators, a menu
' strip, a reset button, an image list, six status labels and a status strip. Because each field
' is WithEvents, handler methods in the class can bind to its events with Handles.
Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form
#Region "Form Designer"
    ''' <summary>
    ''' Assigning a new control to any WithEvents field detaches the handlers from the old control
    ''' and attaches them to the new one.
    ''' </summary>
    Public WithEvents MnuVisualizzaPersonalizza As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuVisualizzaBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuVisualizzaImposta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuVisualizza As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuHelpGuida As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuHelpBar2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuHelpAttivazione As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuHelpBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuHelpInformazioni As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents cmdReset As System.Windows.Forms.Button
    Public WithEvents ListIcone As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Code reaches each status label through its own field, not by an index.
    ''' </summary>
    Public WithEvents _sbStatusBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel6 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbStatusBar As System.Windows.Forms.StatusStrip
#End Region
End Class
