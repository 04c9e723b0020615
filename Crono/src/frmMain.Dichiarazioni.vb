' Holds the main form's construction, disposal and control fields, with the form's layout built by
' InitializeComponent. The constructor creates the form's working objects first, and then
' InitializeComponent creates the controls stored in the fields below. Controls suffixed _0 to _5
' make up six parallel rows, each with a _TxtPettorale text box, _CmdSalva, _CmdCancella and
' _CmdModifica buttons and _LblProg and _LblTime labels. Alongside them sit the Barra scroll bar,
' the CmdStart, CmdStop and CmdSplint buttons, Timer1, a status bar with three panels and drawn
' line shapes. Every control field is WithEvents, so handlers elsewhere in the class can attach
' through Handles clauses.
Imports Obterex.Engine
Imports System.Windows.Forms
Imports System.IO
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Tools
Imports Microsoft.VisualBasic.PowerPacks

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' File, BarcodeMode, FrmLog and Impostazioni are assigned before InitializeComponent, so
        ' they are already set if a control event handler runs while the designer code sets
        ' properties. BarcodeMode always starts False.
        File = New Obterex.Engine.Dati.FileCrono()
        BarcodeMode = False
        Me.FrmLog = New FrmLog()
        Impostazioni = New Opzioni()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call. On the finalizer path it is False,
        ' and the managed components container must not be touched.
        If Disposing Then
            ' components stays Nothing when the designer added no component that needs the
            ' container, so the check avoids a NullReferenceException.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own resources are released even when
        ' components is Nothing or Disposing is False.
        MyBase.Dispose(Disposing)
    End Sub

#Region "                    Dichiarazioni"


    ''' <summary>
    ''' A WithEvents field ties Handles clauses to whichever control it currently holds. Assigning a
    ''' new instance moves the handlers to that instance, and assigning Nothing detaches them.
    ''' </summary>
    Public WithEvents MnuNuovo As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents MnuFileApri As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuSalva As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents MnuSalvaConNome As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents MnuFileBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuFileEsci As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuHelpInfo As System.Windows.Forms.ToolStripMenuItem

    Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' The _0 to _5 suffixes index six matching rows. For example, row 3 is _TxtPettorale_3 with
    ''' _CmdSalva_3, _CmdCancella_3, _CmdModifica_3, _LblProg_3 and _LblTime_3. A change to one row
    ''' should be mirrored in the other five to keep the rows aligned.
    ''' </summary>
    Public WithEvents _CmdModifica_5 As System.Windows.Forms.Button
    Public WithEvents _CmdModifica_4 As System.Windows.Forms.Button
    Public WithEvents _CmdModifica_3 As System.Windows.Forms.Button
    Public WithEvents _CmdModifica_2 As System.Windows.Forms.Button
    Public WithEvents _CmdModifica_1 As System.Windows.Forms.Button
    Public WithEvents _CmdModifica_0 As System.Windows.Forms.Button
    Public WithEvents Barra As System.Windows.Forms.VScrollBar
    Public WithEvents _TxtPettorale_5 As System.Windows.Forms.TextBox
    Public WithEvents _CmdSalva_5 As System.Windows.Forms.Button
    Public WithEvents _CmdCancella_5 As System.Windows.Forms.Button
    Public WithEvents _TxtPettorale_4 As System.Windows.Forms.TextBox
    Public WithEvents _CmdSalva_4 As System.Windows.Forms.Button
    Public WithEvents _CmdCancella_4 As System.Windows.Forms.Button
    Public WithEvents _TxtPettorale_3 As System.Windows.Forms.TextBox
    Public WithEvents _CmdSalva_3 As System.Windows.Forms.Button
    Public WithEvents _CmdCancella_3 As System.Windows.Forms.Button
    Public WithEvents _TxtPettorale_2 As System.Windows.Forms.TextBox
    Public WithEvents _CmdSalva_2 As System.Windows.Forms.Button
    Public WithEvents _CmdCancella_2 As System.Windows.Forms.Button
    Public WithEvents _TxtPettorale_1 As System.Windows.Forms.TextBox
    Public WithEvents _CmdSalva_1 As System.Windows.Forms.Button
    Public WithEvents _CmdCancella_1 As System.Windows.Forms.Button
    Public WithEvents _CmdCancella_0 As System.Windows.Forms.Button
    Public WithEvents _CmdSalva_0 As System.Windows.Forms.Button
    Public WithEvents _TxtPettorale_0 As System.Windows.Forms.TextBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer

    Public WithEvents CmdSplint As System.Windows.Forms.Button
    Public WithEvents CmdStop As System.Windows.Forms.Button
    Public WithEvents CmdStart As System.Windows.Forms.Button
    Public WithEvents _sbStatusBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbStatusBar As System.Windows.Forms.StatusStrip
    Public WithEvents _LblProg_5 As System.Windows.Forms.Label
    Public WithEvents _LblTime_5 As System.Windows.Forms.Label
    Public WithEvents _LblProg_4 As System.Windows.Forms.Label
    Public WithEvents _LblTime_4 As System.Windows.Forms.Label
    Public WithEvents _LblProg_3 As System.Windows.Forms.Label
    Public WithEvents _LblTime_3 As System.Windows.Forms.Label
    Public WithEvents _LblProg_2 As System.Windows.Forms.Label
    Public WithEvents _LblTime_2 As System.Windows.Forms.Label
    Public WithEvents _LblProg_1 As System.Windows.Forms.Label
    Public WithEvents _LblTime_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' LineShape comes from the Visual Basic PowerPacks library imported above, not from Windows
    ''' Forms, so these fields require that assembly to be referenced.
    ''' </summary>
    Public WithEvents Line22 As LineShape
    Public WithEvents Line15 As LineShape
    Public WithEvents Line14 As LineShape
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _LblTime_0 As System.Windows.Forms.Label
    Public WithEvents _LblProg_0 As System.Windows.Forms.Label
    Public WithEvents Line12 As LineShape
    Public WithEvents Line11 As LineShape
    Public WithEvents Line10 As LineShape
    Public WithEvents Line9 As LineShape
    Public WithEvents LblProgressivo As System.Windows.Forms.Label
    Public WithEvents LblSplint As System.Windows.Forms.Label
    Public WithEvents Line8 As LineShape
    Public WithEvents Line7 As LineShape
#End Region

End Class
