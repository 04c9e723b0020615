' Lets the user choose which categories of a race file to use, with two list boxes: ListBox1 holds
' the categories not chosen and ListBox2 the chosen ones. On load, the race file named by the
' FileVisual is copied to a temporary file and opened through the engine, and a multi-day project
' is prepared according to the visual mode. Each category name then goes into ListBox2 if the
' FileVisual already lists it, otherwise into ListBox1. Names move between the lists by
' drag-and-drop or by the select-all and deselect-all buttons. OK replaces the FileVisual's
' category list with ListBox2's contents and flags the file as modified.
Imports System.Windows.Forms
Imports Obterex
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Public Class frmCategorie
    Public Categoria As DatiCategoria
    ''' <summary>
    ''' The list boxes that share the drag handlers; AddHandlers wires only the boxes in this list.
    ''' </summary>
    Private Boxs As New List(Of ListBox)
    Private Loaded As Boolean = False
    Private File As FileVisual
    ''' <summary>
    ''' The list a drag started from; it is set only while DoDragDrop runs, so DragOver can refuse a
    ''' drop back onto the same list.
    ''' </summary>
    Private DragSource As ListBox

    Public Sub New(ByVal filevisual As FileVisual)
        InitializeComponent()
        'Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        File = filevisual
    End Sub

#Region "Role Types"

#Region "Loading Form"

    Private Sub frmCategorie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        ' The boxes must be added before AddHandlers runs, or they get no drag handlers.
        Boxs.Add(ListBox1)
        Boxs.Add(ListBox2)
        AddHandlers()
        CaricaCategorie()
    End Sub

    Private Sub AddHandlers()
        For Each Box As ListBox In Boxs
            AddHandler Box.MouseDown, AddressOf listBox_MouseDown
            AddHandler Box.DragDrop, AddressOf listBox_DragDrop
            AddHandler Box.DragOver, AddressOf listBox_DragOver
        Next
    End Sub

#End Region

#Region "Caricamento Categorie"

    ''' <summary>
    ''' The engine opens a copy, never the given path. Any exception, including the one
    ''' ApriGaraGiorno throws for a missing day, becomes an error message and a False result. The
    ''' copy is deleted whether opening succeeds or fails, and a failed delete is ignored.
    ''' </summary>
    Private Function Apri(ByRef StrPercorso As String) As Boolean
        Dim temp = System.IO.Path.GetTempFileName()
        Dim IsTemp As Boolean = False
        Try
            ' GetTempFileName has already created an empty file, so the copy must overwrite it.
            System.IO.File.Copy(StrPercorso, temp, True)
            MyEngine.Instance.ApriProgetto(temp)

            ' Only multi-day projects are prepared. Gara mode opens the chosen day, and the two
            ' overall modes compute the scores.
            If (MyEngine.Instance.Progetto.Tipo = Enums.TypeProgetto.MultiDays) Then
                Select Case File.ModVisual
                    Case ModalitaVisual.Gara
                        ApriGaraGiorno(File.Giorno)
                    Case ModalitaVisual.MultidaysTempo, ModalitaVisual.MultidaysPunti
                        MyEngine.Instance.Progetto.CalcolaPunteggiMD()
                End Select
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(LM.T("Errore apertura file: ") & ex.Message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            Try
                System.IO.File.Delete(temp)
            Catch ex As Exception

            End Try
        End Try
    End Function

    ''' <summary>
    ''' Turns the 1-based day into a 0-based index; for example, day 3 with two races gives index 2,
    ''' which is not below 2, so it throws and the message shows 3 again.
    ''' </summary>
    Private Sub ApriGaraGiorno(ByVal giorno As Integer)
        Dim progetto = MyEngine.Instance.Progetto
        giorno -= 1
        If giorno >= progetto.Gare.Count Then
            Throw New Exception(String.Format("Gara '{0}' non presente.", giorno + 1))
        End If
        Dim dati = progetto.Gare(giorno)
        MyEngine.Instance.Progetto.ApriGara(dati)
    End Sub

    ''' <summary>
    ''' If no race file is named or opening fails, the method stops and both lists stay empty.
    ''' </summary>
    Private Sub CaricaCategorie()
        If String.IsNullOrEmpty(File.NomeGara) Then
            MsgBox(LM.T("Non è stato selezionato il file gara."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        If Not Apri(File.NomeGara) Then
            Exit Sub
        End If
        For Each categoria As DatiCategoria In MyEngine.Instance.Gara.Categorie.Values
            ' Matching is by name only, so each category lands in exactly one of the two lists.
            If File.Categorie.Contains(categoria.Nome) Then
                ListBox2.Items.Add(categoria.Nome)
            Else
                ListBox1.Items.Add(categoria.Nome)
            End If
        Next
    End Sub

#End Region

#End Region

    Private Sub listBox_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim senderBox As ListBox = TryCast(sender, ListBox)
        If senderBox Is Nothing Then Exit Sub
        If senderBox.Items.Count = 0 Then Exit Sub
        Dim index As Integer = senderBox.IndexFromPoint(e.X, e.Y)
        ' IndexFromPoint gives a negative index when the press is not over an item, so no drag
        ' starts.
        If index < 0 Then Exit Sub
        Dim textFile As String = senderBox.Items.Item(index).ToString
        ' The item leaves its source list only when the drop reports All. DragOver sets All
        ' only over the other list, so only a drop onto that list moves the item.
        DragSource = senderBox
        ' DoDragDrop blocks until the drop ends, so DragSource is cleared only after the drag is
        ' over.
        Dim effect As DragDropEffects = Me.DoDragDrop(textFile, DragDropEffects.All)
        DragSource = Nothing
        If effect = DragDropEffects.All Then
            senderBox.Items.RemoveAt(senderBox.IndexFromPoint(e.X, e.Y))
        End If
    End Sub

    Private Sub listBox_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim senderBox As ListBox = TryCast(sender, ListBox)
        If senderBox Is Nothing Then Exit Sub
        If e.Data.GetDataPresent(DataFormats.StringFormat) Then

            Dim textFile As String = TryCast(e.Data.GetData(DataFormats.StringFormat), String)
            ' The dropped name is appended at the end of the target list, not at the drop point.
            senderBox.Items.Add(textFile)
        End If

    End Sub

    Private Sub listBox_DragOver(ByVal sender As Object, ByVal e As DragEventArgs)
        If sender Is DragSource Then
            e.Effect = DragDropEffects.None
        Else
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' The list is cleared first so categories moved back to ListBox1 drop out; the new list
        ' follows ListBox2's order.
        File.Categorie.Clear()
        Dim filetrovato As Boolean = True
        For Each str As String In ListBox2.Items
            File.Categorie.Add(str)
        Next
        File.FileModificato = True
    End Sub

    Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click
        ' Names are appended without checking for duplicates, and the source list is emptied
        ' afterwards.
        For Each str As String In ListBox1.Items
            ListBox2.Items.Add(str)
        Next
        ListBox1.Items.Clear()
    End Sub

    Private Sub cmdDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeselectAll.Click
        For Each str As String In ListBox2.Items
            ListBox1.Items.Add(str)
        Next
        ListBox2.Items.Clear()
    End Sub
End Class
