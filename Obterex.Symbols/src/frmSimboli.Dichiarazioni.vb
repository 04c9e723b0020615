' Declares the part of a Windows Forms dialog that holds its controls and lifetime: the
' constructor builds the controls through InitializeComponent, and Dispose releases the component
' container before the base form cleans up. The controls are declared WithEvents so handlers can
' attach to them with Handles clauses.
Partial Friend Class frmSimboli
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Components are released only on an explicit Dispose; from the finalizer (Disposing
        ' False) managed objects may already be collected, so only the base cleanup runs.
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases so the form's window handle and child controls are
        ' always released.
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form

    Public WithEvents OptF11 As RadioButton
    Public WithEvents OptF10 As RadioButton
    Public WithEvents OptF9 As RadioButton
    Public WithEvents OptF8 As RadioButton
    Public WithEvents TxtF11B As TextBox
    Public WithEvents TxtF11A As TextBox
    Public WithEvents TxtF10B As TextBox
    Public WithEvents TxtF10A As TextBox
    Public WithEvents TxtF9B As TextBox
    Public WithEvents TxtF9A As TextBox
    Public WithEvents TxtF8 As TextBox
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label11 As Label
    Public WithEvents ImgF9 As PictureBox
    Public WithEvents ImgF10 As PictureBox
    Public WithEvents ImgF11 As PictureBox
    Public WithEvents ImgF8 As PictureBox
    Public WithEvents CartellaF2 As GroupBox

    ''' <summary>
    ''' ForceClose is public and starts False, so code outside the form can set it.
    ''' </summary>
    Public ForceClose As Boolean = False

    ''' <summary>
    ''' Each image list starts empty rather than Nothing, so adding to it needs no null check.
    ''' </summary>
    Private ImgC1 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgD1 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgD2 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgD3 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgD4 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgD5 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgD6 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgE1 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgF1 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgG1 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgG2 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgG3 As List(Of PictureBox) = New List(Of PictureBox)
    Private ImgH1 As List(Of PictureBox) = New List(Of PictureBox)

End Class
