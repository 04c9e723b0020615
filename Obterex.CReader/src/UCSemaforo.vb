' Draws a traffic-light style indicator for a user control. On Load, three bitmaps are rendered
' once, and the red one is shown. Each bitmap is a grey rounded panel, outlined by the path from
' RoundedRect, with three circles in a single colour. LedVerde, LedRosso and LedGiallo only swap a
' cached bitmap into imgSemaforo, so they depend on Load having run first; earlier calls assign
' Nothing.
Imports System.Drawing.Drawing2D

Friend Class UCSemaforo

    Dim ImgRosso As Image
    Dim ImgGiallo As Image
    Dim ImgVerde As Image


    Sub LedVerde()
        imgSemaforo.Image = ImgVerde
    End Sub
    Sub LedRosso()
        imgSemaforo.Image = ImgRosso
    End Sub
    Sub LedGiallo()
        imgSemaforo.Image = ImgGiallo
    End Sub

    Private Sub UCSemaforo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ImgRosso = GetImage(Color.Red)
        ImgGiallo = GetImage(Color.Yellow)
        ImgVerde = GetImage(Color.Lime)
        imgSemaforo.Image = ImgRosso
    End Sub


    Private Function GetImage(ByVal ledColor As Color) As Image
        Dim larghezza As Integer = 120
        Dim altezza As Integer = 40
        Dim produzione = New Bitmap(larghezza, altezza)
        Using g As Graphics = Graphics.FromImage(produzione)

            Dim p As New Pen(Brushes.Black, 1)
            Dim back As New SolidBrush(System.Drawing.Color.FromArgb(255, 192, 192, 192))
            Dim pennello As New SolidBrush(ledColor)
            Dim rett As New Rectangle(2, 2, larghezza - 4, altezza - 4)
            Using gr As Drawing2D.GraphicsPath = RoundedRect(rett, 15)
                g.FillPath(back, gr)
                g.DrawPath(p, gr)
            End Using
            ' With the 120x40 size, r = 30 and w starts at 36; since 36 > 30 it becomes 28,
            ' leaving m = 6 so the circles sit vertically centred.
            Dim r As Integer = larghezza / 4
            Dim w As Integer = altezza - 4
            If (w > r) Then w = r - 2
            Dim m As Integer = (altezza - w) / 2
            ' The outer circles are pulled 5 pixels inward, giving left edges at 11, 46 and 81 and
            ' centres at 25, 60 and 95.
            For i As Integer = 1 To 3
                Dim offset As Integer = 0
                If i = 1 Then
                    offset = -5
                ElseIf i = 3 Then
                    offset = 5
                End If
                Dim colorira As New Rectangle((offset + r * i - (w / 2)), m, w, w)
                g.FillEllipse(pennello, colorira)
                g.DrawEllipse(p, colorira)
            Next
            p.Dispose()
            back.Dispose()
            pennello.Dispose()
            g.Flush()

            g.Dispose()
        End Using
        Return produzione
    End Function

    Public Function RoundedRect(ByVal bounds As Rectangle, ByVal radius As Integer) As System.Drawing.Drawing2D.GraphicsPath
        Dim diameter As Integer = radius * 2
        Dim sizeF As New Size(diameter, diameter)
        Dim arc As New Rectangle(bounds.Location, sizeF)
        Dim path As New GraphicsPath
        ' A zero radius falls back to a plain rectangle; the arcs below expect the diameter to fit
        ' within the bounds' width and height.
        If (radius = 0) Then
            path.AddRectangle(bounds)
            Return path
        End If

        ' Arco superiore a sinistra
        path.AddArc(arc, 180, 90)
        ' Arco superiore a destra
        arc.X = bounds.Right - diameter
        path.AddArc(arc, 270, 90)

        ' Arco inferiore a destra
        arc.Y = bounds.Bottom - diameter
        path.AddArc(arc, 0, 90)
        ' Arco inferiore a sinistra
        arc.X = bounds.Left
        path.AddArc(arc, 90, 90)
        path.CloseFigure()
        Return path
    End Function


End Class
