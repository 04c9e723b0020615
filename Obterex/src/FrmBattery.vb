' Shows a grid of athletes with the battery status of their first and second devices, each as text
' plus a charge-level picture. The athlete list comes from a search/filter form opened by the
' search button, and the grid is rebuilt from its filtered athletes whenever that form raises
' UpdateChanged or refresh is pressed. Battery images are loaded once in Load. The filter form's
' lifetime is tied to this form, and refresh is enabled only while the filter form is open.
Imports Obterex.Engine

Public Class FrmBattery
    Private ReadOnly Property Gara As Obterex.Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Filled in Load with six images: indexes 0 to 4 are charge levels, and index 5 is the "no
    ''' reading" image used by LoadAtleti.
    ''' </summary>
    Private ImgBattery As List(Of Image)
    Private Const W_CELL_NOME As Integer = 200
    Private Const W_CELL As Integer = 100
    Private Const W_IMAGE As Integer = 100

#Region " FrmCerca "
    Private FrmCerca As FrmCercaFiltro
    ''' <summary>
    ''' Only one filter form at a time: a visible one blocks a second, while a hidden leftover is
    ''' dropped and replaced, with handlers attached to the new instance.
    ''' </summary>
    Private Sub MnuCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCerca.Click
        If FrmCerca IsNot Nothing Then
            If FrmCerca.Visible Then Return
            FrmCerca = Nothing
        End If
        FrmCerca = FrmCercaFiltro.CreateForm(Gara, False)
        AddHandler FrmCerca.FormClosing, AddressOf CercaFormClosing
        FrmCerca.Show()
        cmdRefresh.Enabled = True
        AddHandler FrmCerca.UpdateChanged, AddressOf UpdateFiltro
    End Sub
    Private Sub UpdateFiltro()
        ' The reference is cleared when the filter form closes, so a late call does nothing.
        If FrmCerca Is Nothing Then Return
        LoadAtleti(FrmCerca.AtletiFiltrati)
    End Sub
    Private Sub CercaFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        FrmCerca = Nothing
        cmdRefresh.Enabled = False
    End Sub
#End Region

    ''' <summary>
    ''' Clears and recreates all five columns on every call: name, then text and image for the first
    ''' device, then text and image for the second.
    ''' </summary>
    Private Sub LoadAtleti(ByVal atleti As List(Of Obterex.Engine.Dati.DatiAtleta))

        Griglia.Rows.Clear()
        Griglia.Columns.Clear()
        Dim col As New DataGridViewTextBoxColumn
        col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Griglia.Columns.Add(col)

        col = New DataGridViewTextBoxColumn
        col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Griglia.Columns.Add(col)

        Dim cImg As New DataGridViewImageColumn()
        Griglia.Columns.Add(cImg)

        col = New DataGridViewTextBoxColumn
        col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Griglia.Columns.Add(col)

        cImg = New DataGridViewImageColumn()
        Griglia.Columns.Add(cImg)

        Griglia.Columns(0).Width = W_CELL_NOME
        Griglia.Columns(1).Width = W_CELL
        Griglia.Columns(2).Width = W_CELL
        Griglia.Columns(3).Width = W_CELL
        Griglia.Columns(4).Width = W_CELL

        ' AllCells row sizing lets the wrapped multi-line text in columns 0, 1 and 3 show in full.
        Griglia.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Griglia.Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True

        Dim rowI As Integer
        rowI = 1
        Dim rnd As New Random()
        For Each a As Obterex.Engine.Dati.DatiAtleta In atleti
            Dim siacOK As Boolean = (Utils.Instance.GetTypeCalleRo(a.CalleRo) = Enums.TypeCalleRo.Siac1)
            Dim siacOK2 As Boolean = (Utils.Instance.GetTypeCalleRo(a.CalleRo2) = Enums.TypeCalleRo.Siac1)

            ' Athletes whose devices are both not Siac1 get no row.
            If siacOK = False AndAlso siacOK2 = False Then
                Continue For
            End If

            Dim rowS As Integer = 2
            rowI = Griglia.Rows.Add()

            ' For example, Pettorale 12 gives "12-" followed by the full name, then the category
            ' and the club on their own lines.
            Griglia.Item(0, rowI).Value = String.Format("{4}-{0}{1}{2}{1}{3}", a.NomeCompleto, vbCrLf, a.Categoria, a.Societa, a.Pettorale)
            Griglia.Item(1, rowI).Value = IIf(siacOK, GetSiac(a, False), "NO SIAC")
            ' A voltage of 0 or less counts as no reading and shows image 5, even when the device
            ' is Siac1.
            If siacOK AndAlso a.BatteryVolt1 > 0 Then
                Griglia.Item(2, rowI).Value = ImgBattery(CInt(Utils.Instance.GetSiacBattery(a.BatteryVolt1)))
            Else
                Griglia.Item(2, rowI).Value = ImgBattery(5)
            End If

            Griglia.Item(3, rowI).Value = IIf(siacOK2, GetSiac(a, True), "NO SIAC")
            If siacOK2 AndAlso a.BatteryVolt2 > 0 Then
                Griglia.Item(4, rowI).Value = ImgBattery(CInt(Utils.Instance.GetSiacBattery(a.BatteryVolt2)))
            Else
                Griglia.Item(4, rowI).Value = ImgBattery(5)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds three lines: device value, voltage with a "V" suffix, and formatted battery date.
    ''' When voltage is not above 0, the last two lines are both "ND". The second parameter switches
    ''' to the second device's fields.
    ''' </summary>
    Private Function GetSiac(ByVal atleta As Obterex.Engine.Dati.DatiAtleta, ByVal second As Boolean) As String
        ' IIf evaluates both branches, so both device values are converted even though only one is
        ' used.
        Dim s As String = IIf(second, atleta.CalleRo2.ToString(), atleta.CalleRo.ToString())
        s &= vbCrLf

        Dim vs As Double, ds As String
        vs = IIf(second, atleta.BatteryVolt2, atleta.BatteryVolt1)
        ds = IIf(second, atleta.BatteryDate2, atleta.BatteryDate1)
        If vs > 0 Then
            s &= String.Format("{0}V", vs)
            s &= vbCrLf
            s &= Utils.Instance.FormatBatteryDate(ds)
        Else
            s &= "ND"
            s &= vbCrLf
            s &= "ND"
        End If
        Return s
    End Function

    Private Sub FrmBattery_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the filter form also runs CercaFormClosing, which clears the reference.
        If FrmCerca IsNot Nothing Then FrmCerca.Close()
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        UpdateFiltro()
    End Sub

    Private Sub FrmBattery_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        cmdRefresh.Enabled = False

        ImgBattery = New List(Of Image)
        ' The order of these Adds fixes the indexes used elsewhere, so the ND image must stay at
        ' index 5.
        ImgBattery.Add(Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.Battery0.png"))
        ImgBattery.Add(Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.Battery1.png"))
        ImgBattery.Add(Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.Battery2.png"))
        ImgBattery.Add(Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.Battery3.png"))
        ImgBattery.Add(Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.Battery4.png"))
        ImgBattery.Add(Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Obterex.BatteryND.png"))
        ' The form's five picture boxes show the charge-level images 0 to 4.
        img0.Image = ImgBattery(0)
        img1.Image = ImgBattery(1)
        img2.Image = ImgBattery(2)
        img3.Image = ImgBattery(3)
        img4.Image = ImgBattery(4)

    End Sub
End Class
