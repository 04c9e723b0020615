' A dialog for choosing and ordering names of DatiPercorso entries, either for a DatiCategoria
' (its Percorsi list) or for a DatiPercorso (its Frazioni list). ListBox1 holds the names still
' available and ListBox2 the chosen ones. Names move between the two by the add and remove buttons
' or by mouse drag. The drag path runs MouseDown, MouseMove, DragOver and DragDrop, which share
' DragBox, DragPoint and DragSelected. Load fills the lists from whichever object the constructor
' received, and cmdOk writes ListBox2 back into it.
Imports Obterex.Engine.Dati

Public Class frmMultiPercorso
    Public Categoria As DatiCategoria
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Boxs As New List(Of ListBox)
    Private Percorsi As List(Of DatiPercorso)
    Private Loaded As Boolean = False
    ''' <summary>
    ''' Drag state: set on MouseDown, read on MouseMove and DragDrop. DragBox marks the source list,
    ''' so a drop back onto it is ignored.
    ''' </summary>
    Private DragPoint As Drawing.Point
    Private DragBox As ListBox
    Private DragSelected As Boolean
    ''' <summary>
    ''' Set only by the second constructor, as Categoria is only by the first. Load, CaricaPercorsi
    ''' and cmdOk branch on which one is non-null.
    ''' </summary>
    Private Percorso As DatiPercorso

    Public Sub New(cat As DatiCategoria, listaPercorsi As List(Of DatiPercorso))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Categoria = cat
        Percorsi = listaPercorsi
    End Sub

    Public Sub New(per As DatiPercorso, listaPercorsi As List(Of DatiPercorso))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


        Percorso = per
        Percorsi = listaPercorsi
    End Sub


    Private Sub frmMultiPercorso_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        '------------ Gestione Lingue -----------------
        LM.Translate(Me, ToolTip1)
        '-----------------------------------------------
        Boxs.Add(ListBox1)
        ' Boxs must be filled before AddHandlers, which iterates it.
        Boxs.Add(ListBox2)

        AddHandlers()
        CaricaPercorsi()

        If Categoria IsNot Nothing Then
            lblCategoria.Text = Categoria.Nome
            ' Category selections are shown alphabetically; for a DatiPercorso the order matters,
            ' so sorting stays off and the up/down buttons are shown instead.
            ListBox2.Sorted = True
        End If
        If Percorso IsNot Nothing Then
            lblTitle.Text = LM.T("Percorso:")
            lblCategoria.Text = Percorso.Nome
            cmdUp.Visible = True
            cmdDown.Visible = True
        End If
    End Sub

    Private Sub AddHandlers()
        For Each listBox As ListBox In Boxs
            ' Add the event handlers.
            AddHandler listBox.MouseDown, AddressOf listBox_MouseDown
            AddHandler listBox.MouseMove, AddressOf listBox_MouseMove
            AddHandler listBox.MouseUp, AddressOf listBox_MouseUp
            AddHandler listBox.DragDrop, AddressOf listBox_DragDrop
            AddHandler listBox.DragOver, AddressOf listBox_DragOver
        Next
    End Sub

    ''' <summary>
    ''' Names from listamp go to ListBox2 in listamp's order, but only if some entry in Percorsi has
    ''' that name; every other Percorsi name goes to ListBox1. Example: listamp {"A","X"} and
    ''' Percorsi names {A,B} give ListBox2 {A} and ListBox1 {B}, and "X" is dropped.
    ''' </summary>
    Private Sub CaricaPercorsi()
        Dim listamp As List(Of String) = Nothing
        If Categoria IsNot Nothing Then
            listamp = Categoria.Percorsi
        End If
        If Percorso IsNot Nothing Then
            listamp = Percorso.Frazioni
        End If

        ' With neither object set, both lists stay empty.
        If listamp Is Nothing Then Exit Sub
        For Each s As String In listamp
            For Each dp As DatiPercorso In Percorsi
                If dp.Nome = s Then
                    ListBox2.Items.Add(s)
                    Exit For
                End If
            Next
        Next

        For Each dp As DatiPercorso In Percorsi
            If listamp.Contains(dp.Nome) = False Then
                ListBox1.Items.Add(dp.Nome)
            End If
        Next

        ' The DatiPercorso being edited is kept out of the available list, so it cannot be chosen
        ' as one of its own Frazioni.
        If Percorso IsNot Nothing Then
            If ListBox1.Items.Contains(Percorso.Nome) Then
                ListBox1.Items.Remove(Percorso.Nome)
            End If
        End If
    End Sub

    Private Sub listBox_MouseDown(ByVal sender As Object,
      ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Box As ListBox
        Box = TryCast(sender, ListBox)
        If Box Is Nothing Then Exit Sub
        ' An empty list never arms a drag.
        If Box.Items.Count = 0 Then Exit Sub

        ' Remember the list and the point where the mouse down occurred.
        DragBox = TryCast(sender, ListBox)
        DragPoint = New Point(e.X, e.Y)
        DragSelected = True

    End Sub

    Private Sub listBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' DragSelected is a form-level Boolean variable.
        If DragSelected = True Then
            ' Has the mouse moved outside the rectangle?
            If (Math.Abs(e.X - DragPoint.X) > 20 _
              OrElse Math.Abs(e.Y - DragPoint.Y) > 20) Then
                ' The selection is copied into a List(Of String), which is the payload type
                ' DragDrop looks for.
                Dim s As New List(Of String)
                For Each o As String In DragBox.SelectedItems
                    s.Add(o)
                Next

                ' Begin dragging
                Dim dragEffect As DragDropEffects
                dragEffect = _
                    DoDragDrop(s, DragDropEffects.All)


                ' DoDragDrop returns only when the drop ends; clearing the flag stops further
                ' moves from starting a new drag.
                DragSelected = False
            End If
        End If
    End Sub

    Private Sub listBox_MouseUp(ByVal sender As Object, ByVal e As   _
        System.Windows.Forms.MouseEventArgs)
        ' The mouse is up, so selection is finished.            
        DragSelected = False
    End Sub

    Private Sub listBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim Box As ListBox
        Box = TryCast(sender, ListBox)
        If Box Is Nothing Then Exit Sub
        ' Matches DragOver, which refuses drops onto the source list.
        If Box Is DragBox Then Exit Sub

        Try
            If e.Data.GetDataPresent(GetType(List(Of String))) = True Then
                Dim o As List(Of String) = TryCast(e.Data.GetData(GetType(List(Of String))), List(Of String))

                ' Now perform the move.
                For Each s As String In o

                    Box.Items.Add(s)
                Next
                ' All names are added first, then removed from DragBox, the list recorded at
                ' MouseDown. Any exception is swallowed and the lists stay as they were at that
                ' point.
                For Each s2 As String In o
                    DragBox.Items.Remove(s2)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub listBox_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' See whether the cursor is on DragBox.               
        ' Only want to drag to a new location.
        If sender Is DragBox Then
            e.Effect = DragDropEffects.None
        Else
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        Dim primo As Boolean
        If Categoria IsNot Nothing Then
            ' Percorsi is rebuilt in ListBox2 order, and the first name also becomes
            ' Categoria.Percorso. An empty ListBox2 leaves it "".
            Categoria.Percorsi.Clear()
            Categoria.Percorso = ""

            primo = True
            For Each s As String In ListBox2.Items
                If primo Then Categoria.Percorso = s : primo = False
                Categoria.Percorsi.Add(s)
            Next
        End If

        If Percorso IsNot Nothing Then

            ' Only on Yes are Frazioni replaced in ListBox2 order and the point sequence reloaded
            ' against the current Gara; on No nothing changes.
            If MessageBox.Show("La modifica delle frazioni comporta il cambiamento della sequenza punti di questo percorso, continuare?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Percorso.Frazioni.Clear()
                For Each s As String In ListBox2.Items
                    Percorso.Frazioni.Add(s)
                Next
                Percorso.CaricaSequenzaPuntiFrazione(Gara)
            End If

        End If
    End Sub

    Private Sub cmdAdd_Click(sender As System.Object, e As System.EventArgs) Handles cmdAdd.Click
        Sposta(ListBox1, ListBox2)
    End Sub

    Private Sub cmdRimuovi_Click(sender As System.Object, e As System.EventArgs) Handles cmdRimuovi.Click
        Sposta(ListBox2, ListBox1)
    End Sub

    Private Sub Sposta(listS As ListBox, listD As ListBox)
        If listS.SelectedItems.Count <= 0 Then Exit Sub
        ' Selected names are copied first, because changing Items while enumerating SelectedItems
        ' would break the enumeration.
        Dim s As New List(Of String)
        For Each o As String In listS.SelectedItems
            s.Add(o)
        Next

        For Each s2 As String In s
            listD.Items.Add(s2)
        Next

        For Each s2 As String In s
            listS.Items.Remove(s2)
        Next
    End Sub

    Private Sub cmdUp_Click(sender As System.Object, e As System.EventArgs) Handles cmdUp.Click
        Dim i As Integer = ListBox2.SelectedIndex
        ' This also rejects no selection (-1) and the top item (0). Reselecting the moved name
        ' lets repeated clicks keep moving it.
        If i < 1 Then Exit Sub
        Dim s As String = ListBox2.SelectedItem
        ListBox2.Items.RemoveAt(i)
        i = i - 1
        ListBox2.Items.Insert(i, s)
        ListBox2.SelectedItem = s
    End Sub

    Private Sub cmdDown_Click(sender As System.Object, e As System.EventArgs) Handles cmdDown.Click
        Dim i As Integer = ListBox2.SelectedIndex
        If i < 0 Then Exit Sub
        ' The last item cannot move down. With 3 items, index 2 exits.
        If Not i < ListBox2.Items.Count - 1 Then Exit Sub
        Dim s As String = ListBox2.SelectedItem
        ListBox2.Items.RemoveAt(i)
        i = i + 1
        ListBox2.Items.Insert(i, s)
        ListBox2.SelectedItem = s
    End Sub



End Class
