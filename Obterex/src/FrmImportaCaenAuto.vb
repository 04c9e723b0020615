Imports System.IO
Imports Obterex.Engine.Dati

''' <summary>
''' While running, reads every CaenRefresh seconds the reads added to the .txt files of the race's
''' Caen folder and takes them as finish times (as FrmImportaCaen, absolute times).
''' </summary>
Public Class FrmImportaCaenAuto

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Lines already read of each file, so a file that grows gives only its new lines.
    ''' </summary>
    Private ReadOnly RigheLette As New Dictionary(Of String, Integer)

    Private Sub FrmImportaCaenAuto_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        txtCartella.Text = Gara.CartellaCaen
        If Gara.CaenRefresh > 0 Then numRefresh.Value = Math.Min(Gara.CaenRefresh, CInt(numRefresh.Maximum))
    End Sub

    Private Sub cmdCartella_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCartella.Click
        Dim fb As New FolderBrowserDialog
        fb.SelectedPath = txtCartella.Text
        If fb.ShowDialog() = DialogResult.OK Then txtCartella.Text = fb.SelectedPath
    End Sub

    Private Sub cmdAvvia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAvvia.Click
        If Timer1.Enabled Then
            Timer1.Stop()
            cmdAvvia.Text = LM.T("Avvia")
            Return
        End If
        If Not Directory.Exists(txtCartella.Text) Then
            MessageBox.Show(LM.T("Selezionare una cartella"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Gara.CartellaCaen = txtCartella.Text
        Gara.CaenRefresh = CInt(numRefresh.Value)
        Timer1.Interval = Gara.CaenRefresh * 1000
        Timer1.Start()
        cmdAvvia.Text = LM.T("Ferma")
        Leggi()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Leggi()
    End Sub

    Private Sub Leggi()
        Dim err As New List(Of DatiErrore)
        Dim n As Integer = 0
        Try
            For Each f In Directory.GetFiles(Gara.CartellaCaen, "*.txt")
                Dim righe = File.ReadAllLines(f)
                Dim lette As Integer = 0
                RigheLette.TryGetValue(f, lette)
                If righe.Length <= lette Then Continue For
                n += FrmImportaCaen.Importa(righe.Skip(lette), False, True, err)
                RigheLette(f) = righe.Length
            Next
        Catch ex As Exception
            err.Add(New DatiErrore(Engine.Enums.TypeErrore.Errore, ex.Message))
        End Try
        For Each x In err
            lstLog.Items.Insert(0, x.Messaggio)
        Next
        If n > 0 Then
            lstLog.Items.Insert(0, LM.T("{0:T} Importati {1} tempi", DateTime.Now, n))
            frmMain.Instance.ModificaFile()
        End If
    End Sub

End Class
