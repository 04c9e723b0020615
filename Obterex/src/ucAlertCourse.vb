' Draws a horizontal strip for a DatiAlertTime. It starts after the designer's picStart image, and
' each entry adds a time label over a line segment, an optional code label, and a control-point
' image, or the finish image for the last entry. The data is stored by the constructor, and the
' strip is built only when Carica is called. Carica first calls Clear, which removes and disposes
' the controls from the previous build but keeps lblNome and picStart. The four images are shared
' by all instances and loaded once from embedded resources.
Imports Obterex.Engine.Dati
Imports System.Math
Imports System.Windows.Forms.PictureBox

Public Class ucAlertCourse


    Dim mDati As DatiAlertTime


    ''' <summary>
    ''' SPACE is the gap after each point image, and SPACE_TIME is the width of both the line
    ''' segment and the time label.
    ''' </summary>
    Const SPACE = 0
    Const SPACE_TIME = 60


    Private Shared ImageStart As Image
    Private Shared ImageLine As Image
    Private Shared ImageControl As Image
    Private Shared ImageFinish As Image

    Public Sub New(dati As DatiAlertTime)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()


        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent().

        Me.mDati = dati
        ' Only ImageStart is checked, so all four images are loaded together by the first instance
        ' created.
        If ImageStart Is Nothing Then
            ImageStart = Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.CourseStart.png")
            ImageFinish = Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.CourseFinish.png")
            ImageControl = Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.CoursePoint.png")
            ImageLine = Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.CourseLine.png")
        End If
    End Sub
    Public Sub Carica()

        Clear()
        lblNome.Text = "----"


        ' Tempi and Codici are paired by index, and extra entries in the longer list are ignored.
        Dim count = Min(mDati.Tempi.Count(), mDati.Codici.Count())
        ' The x cursor starts at the right edge of picStart.
        Dim maxWidth As Integer = picStart.Left + picStart.Width + SPACE


        For i As Integer = 0 To count - 1

            Dim lblT As Label = CreaTesto(maxWidth, i, mDati.Tempi(i))
            Me.Controls.Add(lblT)

            ' Ids offset by 1000 keep the names of segments and code labels apart from point
            ' images, which use i.
            Dim e As PictureBox = CreaImmagine(maxWidth, 1000 + i)
            e.Image = ImageLine
            e.Width = SPACE_TIME
            Me.Controls.Add(e)

            ' Example: with picStart at 0 and 40 wide, the segment spans 40 to 100, the point
            ' image starts at 100, and the next entry starts at 140.
            maxWidth += SPACE_TIME
            ' Only positive codes get a small label, placed over the point image and moved 8 px
            ' right.
            If mDati.Codici(i) > 0 Then
                Dim lblC As Label = CreaTesto(maxWidth, 1000 + i, (mDati.Codici(i)).ToString())
                lblC.Width = 24
                lblC.Height = 14
                lblC.Top = 14
                lblC.Left += 8
                lblC.TextAlign = ContentAlignment.MiddleCenter

                Me.Controls.Add(lblC)
            End If
            Dim pic As PictureBox = CreaImmagine(maxWidth, i)

            pic.Image = IIf(i = count - 1, ImageFinish, ImageControl)

            Me.Controls.Add(pic)



            maxWidth += pic.Width + SPACE

        Next
        ' The width ends at the right edge of the last image.
        Me.Width = maxWidth
    End Sub

    Private Function CreaImmagine(x As Integer, id As Integer) As PictureBox

        Dim e As PictureBox = New PictureBox()


        e.Location = New Point(0, 0)
        e.Name = "Image" + id.ToString()
        e.Size = New Size(40, 40)
        e.TabIndex = 0
        e.TabStop = False
        e.Left = x
        e.SizeMode = PictureBoxSizeMode.StretchImage
        Return e
    End Function
    Private Function CreaTesto(x As Integer, id As Integer, ts As TimeSpan) As Label
        Return CreaTesto(x, id, Engine.Utils.Instance.TsToString(ts))
    End Function

    Private Function CreaTesto(x As Integer, id As Integer, text As String) As Label

        Dim lbl As Label = New Label()

        ' Each label gets its own Font, which Clear disposes.
        lbl.Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        lbl.ForeColor = Color.FromArgb(168, 33, 255)
        lbl.Location = New Point(x, 4)
        lbl.Name = "text" + id.ToString()
        lbl.Size = New Size(SPACE_TIME, 15)
        lbl.TabIndex = 1
        lbl.TabStop = False
        lbl.Text = text
        lbl.TextAlign = ContentAlignment.MiddleCenter

        Return lbl
    End Function
    Sub Clear()
        Dim temp As Control = lblNome
        Dim temp1 As Control = picStart
        Dim removed As New System.Collections.Generic.List(Of Control)
        ' Children are collected before Controls.Clear, because Clear detaches them without
        ' disposing them.
        For Each c As Control In Me.Controls
            If c IsNot temp AndAlso c IsNot temp1 Then removed.Add(c)
        Next
        Me.Controls.Clear()
        Me.Controls.Add(temp)
        Me.Controls.Add(temp1)
        For Each c As Control In removed
            ' The font is read before Dispose, and only labels named with "text", as CreaTesto
            ' names them, have their font disposed.
            Dim f As Font = If(TypeOf c Is Label AndAlso c.Name.StartsWith("text"), c.Font, Nothing)
            c.Dispose()
            If f IsNot Nothing Then f.Dispose()
        Next
    End Sub


End Class
