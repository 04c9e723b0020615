' Draws a three-lamp indicator: a base shape half the control's height, centred, with three round
' lamps side by side inside it. The three colour methods set all lamps to the same colour. Load
' gathers the three lamp shapes into a list and then runs the resize layout once.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class UCSemaforo
    Inherits System.Windows.Forms.UserControl
    Dim Led As New List(Of Microsoft.VisualBasic.PowerPacks.OvalShape)
    Private Sub UCSemaforo_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        Base.Height = Me.Height / 2

        ' The base is three times as wide as it is tall when that fits. Otherwise it takes the
        ' control width minus 200 twips, converted to pixels.
        If Base.Height * 3 < Me.Width Then
            Base.Width = Base.Height * 3
        Else
            Base.Width = Me.Width - VB6.TwipsToPixelsX(200)
        End If

        Base.Left = (Me.Width - Base.Width) / 2
        Base.Top = (Me.Height - Base.Height) / 2

        Dim H As Short

        H = Base.Width / 4

        ' Resize can fire before Load fills the list, so only the base is laid out until then.
        If Led.Count < 3 Then Exit Sub

        For i As Short = 0 To 2
            Led(i).Height = H
            Led(i).Width = H
            Led(i).Top = Base.Top + (Base.Height - H) / 2
            ' Each lamp is a quarter of the base width and gaps are a quarter of a lamp. For a
            ' base 160 wide, H=40 and the lamps sit at offsets 10, 60 and 110.
            Led(i).Left = Base.Left + H / 4 + i * (H + H / 4)
        Next

    End Sub
    Public Sub LedVerde()
        For i As Short = 0 To 2
            Led(i).FillColor = System.Drawing.Color.Lime
        Next
    End Sub
    Public Sub LedRosso()
        For i As Short = 0 To 2
            Led(i).FillColor = System.Drawing.Color.Red
        Next
    End Sub
    Public Sub LedGiallo()
        For i As Short = 0 To 2
            Led(i).FillColor = System.Drawing.Color.Yellow
        Next
    End Sub
    Private Sub UCSemaforo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Led.Add(_Led_0)
        Led.Add(_Led_1)
        Led.Add(_Led_2)
        ' Lays out the lamps now, since any earlier resize exited before reaching them.
        UCSemaforo_Resize(Me, System.EventArgs.Empty)
    End Sub
End Class
