' Lets the user edit the project's list of races and two settings of the main race. On load, the
' project's race headers are copied into a local list that the grid shows, and the discard count
' and default ranking are read from the main race. Adding and deleting change only the local list,
' with a grid refresh after each. On closing, the project's list is replaced by the local one, the
' main race is flagged for saving, and both settings are written back.
Imports Obterex.Engine

Public Class frmGare
    Private GareList As New List(Of Dati.DatiGaraHeader)
    Private GareBindingList As DevAge.ComponentModel.BoundList(Of Dati.DatiGaraHeader)

    Private ReadOnly Property Gara As Dati.DatiMultiGara
        Get
            Return MyEngine.Instance.Progetto.GaraMain
        End Get
    End Property

    Private Sub LoadGrid()
        GareList.Clear()
        GareList.AddRange(MyEngine.Instance.Progetto.Gare)
        GareBindingList = New DevAge.ComponentModel.BoundList(Of Dati.DatiGaraHeader)(GareList)
        ' Rows cannot be added, deleted or sorted from inside the grid, so the buttons below are
        ' the only way to change the list.
        GareBindingList.AllowNew = False
        GareBindingList.AllowDelete = False
        GareBindingList.AllowSort = False
        Griglia.Columns.Clear()
        Griglia.Columns.Add("DescrizioneGara", LM.T("Descrizione"), GetType(String)).Width = 150
        Dim Editor As New SourceGrid.Cells.Editors.DateTimePicker
        Griglia.Columns.Add("DataEditor", LM.T("Data"), Editor).Width = 100
        Griglia.Columns.Add("ClassificaMD", LM.T("Classifica"), GetType(Boolean)).Width = 100
        Griglia.DataSource = GareBindingList
    End Sub

    Private Sub frmGare_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        LoadGrid()
        udScarto.Value = Gara.GareScarto
        cmbDefaultClassifica.Items.Clear()
        cmbDefaultClassifica.Items.Add(LM.T("Classifica Tempo"))
        cmbDefaultClassifica.Items.Add(LM.T("Classifica Punti"))
        cmbDefaultClassifica.Items.Add(LM.T("Classifica Punti (Circuito)"))
        ' The item order must match the stored value: 0 time, 1 points, 2 circuit points.
        cmbDefaultClassifica.SelectedIndex = Gara.DefaultClassifica
    End Sub

    Private Sub cmdCancella_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancella.Click
        Dim result As Integer

        result = MessageBox.Show(LM.T("Eliminare la gara selezionata?"), LM.T("Elimina"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = vbNo Then Exit Sub

        Dim selectedobj() As Object = Griglia.SelectedDataRows
        Dim cp As Dati.DatiGaraHeader
        Dim index As Integer
        ' Each selected header is removed from the local list only; the project keeps it until the
        ' form closes.
        For index = 0 To selectedobj.Count - 1
            cp = selectedobj(index)
            GareList.Remove(cp)
        Next
        Griglia.Refresh()
    End Sub

    Private Sub CmdAggiungi_Click(sender As System.Object, e As System.EventArgs) Handles CmdAggiungi.Click
        Dim d As Date = Gara.DataGara
        ' The new race falls the day after the last one in the list, so a last race on the 10th
        ' gives the 11th. With an empty list it takes the main race's date.
        If GareList.Count > 0 Then
            d = GareList(GareList.Count - 1).DataGara
            d = d.AddDays(1)
        End If
        Dim hdr = MyEngine.Instance.Progetto.CreaNuovaGaraHeader
        ' The number is the new list count, so with two races the new one is named "Gara 3".
        hdr.DescrizioneGara = LM.T("{0} - Gara {1}", Gara.DescrizioneGara, GareList.Count + 1)
        hdr.DataGara = d
        GareList.Add(hdr)
        Griglia.Refresh()
    End Sub

    Private Sub cmdChiudi_Click(sender As System.Object, e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Sub frmGare_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The project's list is emptied and refilled, so it ends in the same order as the grid.
        MyEngine.Instance.Progetto.Gare.Clear()
        MyEngine.Instance.Progetto.Gare.AddRange(GareList)
        MyEngine.Instance.Progetto.SalvaGaraMain = True
        Gara.GareScarto = udScarto.Value
        Gara.DefaultClassifica = cmbDefaultClassifica.SelectedIndex
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1113")
    End Sub
End Class
