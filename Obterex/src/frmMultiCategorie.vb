' Lets the user choose which of Gara's categories belong to a merged category. The right list
' holds the current members and the left list holds the rest, and names move between them by
' buttons or by drag and drop. Only OK writes the right list back, replacing the merged category's
' previous members.
Imports Obterex.Engine.Dati

Public Class frmMultiCategorie

    Public Categoria As DatiCategoriaAccorpata

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Sub New(cat As DatiCategoriaAccorpata)
        InitializeComponent()
        Categoria = cat
    End Sub

    ''' <summary>
    ''' Both list boxes are kept here so that AddHandlers gives them the same drag handlers.
    ''' </summary>
    Private Boxs As New List(Of ListBox)
    Private Loaded As Boolean = False

    Private Sub frmMultiCategorie_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        Boxs.Add(ListBox1)
        Boxs.Add(ListBox2)
        AddHandlers()
        CaricaCategorie()
        If Categoria IsNot Nothing Then
            lblCategoria.Text = Categoria.Nome
        End If
    End Sub

#Region "Drag and Drop ListBox"
    Private Sub AddHandlers()
        For Each box As ListBox In Boxs
            AddHandler box.MouseDown, AddressOf listBox_MouseDown
            AddHandler box.DragDrop, AddressOf listBox_DragDrop
            AddHandler box.DragOver, AddressOf listBox_DragOver
        Next
    End Sub

    Private Sub CaricaCategorie()
        If Categoria Is Nothing Then Exit Sub
        ' A member name is listed only if some category in Gara has that name. Exit For adds each
        ' member once even if several categories match.
        For Each cat As String In Categoria.Categorie
            For Each catg As DatiCategoria In Gara.Categorie.Values
                If catg.Nome = cat Then
                    ListBox2.Items.Add(cat)
                    Exit For
                End If
            Next
        Next
        ' Categories are compared by name, so the left list gets every Gara category whose name is
        ' not already a member.
        For Each catg As DatiCategoria In Gara.Categorie.Values
            If Categoria.Categorie.Contains(catg.Nome) = False Then
                ListBox1.Items.Add(catg.Nome)
            End If
        Next
    End Sub

    Private Sub listBox_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim myListBox As ListBox = TryCast(sender, ListBox)
        If myListBox Is Nothing Then
            Return
        End If
        If myListBox.Items.Count = 0 Then
            Return
        End If

        Try
            ' A press below the last item gives IndexFromPoint -1, so Items throws and the empty
            ' Catch ends the drag before it starts.
            Dim obj As String = myListBox.Items(myListBox.IndexFromPoint(e.X, e.Y)).ToString()
            ' DoDragDrop waits until the drop finishes. DragOver always sets All, so any drop onto
            ' either list removes the item from its source.
            Dim dde As DragDropEffects = DoDragDrop(obj, DragDropEffects.All)

            If dde = DragDropEffects.All Then
                myListBox.Items.RemoveAt(myListBox.IndexFromPoint(e.X, e.Y))
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub listBox_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs)
        Dim myListBox As ListBox = TryCast(sender, ListBox)
        If myListBox Is Nothing Then
            Return
        End If

        If e.Data.GetDataPresent(DataFormats.StringFormat) Then
            Dim str As String = TryCast(e.Data.GetData(DataFormats.StringFormat), String)
            myListBox.Items.Add(str)
        End If
    End Sub

    Private Sub listBox_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs)
        e.Effect = DragDropEffects.All
    End Sub
#End Region

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If Categoria Is Nothing Then Exit Sub
        ' Clearing first makes the right list, in its shown order, the complete new membership.
        Categoria.Categorie.Clear()
        For Each str As String In ListBox2.Items
            Categoria.Categorie.Add(str)
        Next
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Sposta(ListBox1, ListBox2)
    End Sub

    Private Sub cmdRimuovi_Click(sender As Object, e As EventArgs) Handles cmdRimuovi.Click
        Sposta(ListBox2, ListBox1)
    End Sub

    Private Sub Sposta(listS As ListBox, listD As ListBox)
        If listS.SelectedItems.Count = 0 Then Exit Sub
        ' Selected names are copied first, since removing items from listS changes SelectedItems
        ' while it is being read.
        Dim comp As New List(Of String)
        For Each str As String In listS.SelectedItems
            comp.Add(str)
        Next
        For Each s As String In comp
            listD.Items.Add(s)
        Next
        For Each s As String In comp
            listS.Items.Remove(s)
        Next
    End Sub

End Class
