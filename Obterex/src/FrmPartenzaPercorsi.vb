' Lets the user place each course of the current race into one of up to ten start-minute slots,
' shown as list boxes whose index is the slot number. On load, each box is filled from every
' course's MinPartenza taken modulo the slot count, which is 2 in odd/even mode. The user can then
' move names between boxes by drag and drop, or rebuild the split automatically. The option
' buttons and the up-down control drive the layout through UpdateListe. OK writes each box index
' back as MinPartenza and keeps the chosen mode and interval in the public fields for the caller.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class FrmPartenzaPercorsi

    Public PariDispari As Boolean = False
    Public Minuti As Integer = 3

    Private Boxs As New List(Of ListBox)
    Private Labels As New List(Of Label)
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    ''' <summary>
    ''' Loaded stays False until Load has filled Boxs and Labels. UpdateListe checks it because
    ''' setting the controls during Load raises change events, and those would otherwise index the
    ''' still empty lists.
    ''' </summary>
    Private Loaded As Boolean = False

    Public Sub New(ByVal paridispari As Boolean, ByVal minuti As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.PariDispari = paridispari
        Me.Minuti = minuti
    End Sub
    Private Sub FrmPartenzaPercorsi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Boxs.Add(ListBox1)
        Boxs.Add(ListBox2)
        Boxs.Add(ListBox3)
        Boxs.Add(ListBox4)
        Boxs.Add(ListBox5)
        Boxs.Add(ListBox6)
        Boxs.Add(ListBox7)
        Boxs.Add(ListBox8)
        Boxs.Add(ListBox9)
        Boxs.Add(ListBox10)

        Labels.Add(Label1)
        Labels.Add(Label2)
        Labels.Add(Label3)
        Labels.Add(Label4)
        Labels.Add(Label5)
        Labels.Add(Label6)
        Labels.Add(Label7)
        Labels.Add(Label8)
        Labels.Add(Label9)
        Labels.Add(Label10)


        Me.UDIntervalloPercorsi.Value = Minuti
        Me.optPariDispari.Checked = PariDispari
        ' The layout is applied before the boxes are filled. UpdatePercorsi moves items out of
        ' hidden boxes, so running it afterwards would shift courses that were just loaded.
        Loaded = True
        UpdateListe()
        ' For example, a course with MinPartenza 7 and Minuti 3 lands in box 7 Mod 3 = 1.
        CaricaPercorsi(IIf(PariDispari, 2, Minuti))
        AddHandlers()

    End Sub

    Private Sub AddHandlers()
        For Each box As ListBox In Boxs
            AddHandler box.MouseDown, AddressOf listBox_MouseDown
            AddHandler box.DragDrop, AddressOf listBox_DragDrop
            AddHandler box.DragOver, AddressOf listBox_DragOver
        Next
    End Sub

    Private Sub UpdatePercorsi(ByVal minuti As Integer)
        For i = 0 To minuti - 1
            Boxs(i).Visible = True
            Labels(i).Visible = True
        Next
        ' Contents of each box that becomes hidden are moved into box 0 before clearing, so no
        ' course disappears. Going from 5 slots to 3, for instance, pours boxes 3 and 4 into box
        ' 0.
        For i = minuti To 9
            Boxs(i).Visible = False
            Labels(i).Visible = False
            For Each percorso As String In Boxs(i).Items
                Boxs(0).Items.Add(percorso)
            Next
            Boxs(i).Items.Clear()

        Next

        ' Only the first five boxes are resized: they are tall when fewer than six slots are
        ' shown.
        Dim height As Integer = IIf(minuti < 6, 260, 116)
        For i = 0 To 4
            Boxs(i).Height = height
        Next

        ' The form width ends at the rightmost visible box among indices 1 to 4. For example, 2
        ' slots gives col 1 and 8 slots gives col 4.
        Dim col As Integer = minuti - 1
        If col < 1 Then col = 1
        If col > 4 Then col = 4
        Me.Width = Boxs(col).Left + Boxs(col).Width + 30
    End Sub

    Private Sub optPariDispari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPariDispari.CheckedChanged
        UpdateListe()
    End Sub

    Private Sub optPartenzaMinuti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPartenzaMinuti.CheckedChanged
        UpdateListe()
    End Sub

    Private Sub UDIntervalloPercorsi_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UDIntervalloPercorsi.ValueChanged
        ' Changing the interval implies minute mode, so the option is switched before the layout
        ' refreshes.
        optPartenzaMinuti.Checked = True
        UpdateListe()
    End Sub



    Private Sub UpdateListe()
        If Not Loaded Then Exit Sub
        If optPariDispari.Checked Then
            UpdatePercorsi(2)
        Else
            UpdatePercorsi(UDIntervalloPercorsi.Value)
        End If
    End Sub

    Private Sub CaricaPercorsi(ByVal minuti As Integer)
        For Each box As ListBox In Boxs
            box.Items.Clear()
        Next
        For Each percorso As DatiPercorso In Gara.Percorsi.Values
            ' The remainder picks the box, so it must fall within 0 to 9 for Boxs.
            Boxs(percorso.MinPartenza Mod minuti).Items.Add(percorso.Nome)
        Next
    End Sub


    Private Sub listBox_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim listBox As ListBox = TryCast(sender, ListBox)
        If listBox Is Nothing Then Exit Sub
        If listBox.Items.Count = 0 Then Exit Sub

        Dim index As Integer = listBox.IndexFromPoint(e.X, e.Y)
        If index < 0 Then Exit Sub

        Dim s As String = listBox.Items(index).ToString()
        ' DoDragDrop returns only when the drag ends. DragOver always offers All, so a completed
        ' drop onto any box removes the name from its source list.
        Dim dde As DragDropEffects = Me.DoDragDrop(s, DragDropEffects.All)

        If dde = DragDropEffects.All Then
            listBox.Items.RemoveAt(listBox.IndexFromPoint(e.X, e.Y))
        End If
    End Sub

    Private Sub listBox_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim listBox As ListBox = TryCast(sender, ListBox)
        If listBox Is Nothing Then Exit Sub

        If e.Data.GetDataPresent(DataFormats.StringFormat) Then
            Dim data As String = TryCast(e.Data.GetData(DataFormats.StringFormat), String)
            listBox.Items.Add(data)
        End If
    End Sub

    Private Sub listBox_DragOver(ByVal sender As Object, ByVal e As DragEventArgs)
        e.Effect = DragDropEffects.All
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        For i = 0 To 9
            For Each percorsoNome As String In Boxs(i).Items
                Dim percoso As DatiPercorso = Gara.GetPercorso(percorsoNome)
                ' The box index becomes the stored start minute. Hidden boxes have been emptied,
                ' so they contribute nothing.
                percoso.MinPartenza = i
            Next
        Next
        PariDispari = optPariDispari.Checked
        Minuti = UDIntervalloPercorsi.Value
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuto.Click
        Dim distribuzione As Integer = IIf(Me.optPariDispari.Checked, 2, Me.UDIntervalloPercorsi.Value)
        ' The helper assigns start minutes using the same slot count, and the boxes are then
        ' reloaded from the new values, discarding manual moves.
        GriglieHelper.AssegnaTempoPercorsiAuto(distribuzione)
        CaricaPercorsi(distribuzione)
    End Sub
End Class
