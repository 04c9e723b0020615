Imports System.IO
Imports System.Net
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Exports
Imports Obterex.Impex

''' <summary>
''' Exports that repeat by themselves while this window is open and started: each operation writes
''' its file every few minutes and copies it to a folder and/or sends it by FTP. The list is kept
''' in the configuration folder.
''' </summary>
Public Class frmOperazioniAuto

    Private ReadOnly Main As frmMain
    Private ReadOnly Elenco As New FileOperazioni

    Friend Sub New(ByVal main As frmMain)
        InitializeComponent()
        Me.Main = main
    End Sub

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Property FileConfig As String
        Get
            Return Path.Combine(MyEngine.Instance.CartellaCfg, "Operazioni.xml")
        End Get
    End Property

    Private Sub frmOperazioniAuto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each tipo As TypeOperazione In [Enum].GetValues(GetType(TypeOperazione))
            cmbTipo.Items.Add(tipo)
        Next
        cmbTipo.SelectedIndex = 0
        Elenco.LoadXml(FileConfig)
        Mostra()
    End Sub

    Private Sub Mostra()
        lstOperazioni.Items.Clear()
        For Each op As DatiOperazione In Elenco.Operazioni
            lstOperazioni.Items.Add(op)
        Next
    End Sub

    Private Sub Salva()
        Using writer = Elenco.GetWriter(FileConfig)
            Elenco.ToXml(writer)
        End Using
    End Sub

    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        If txtNomeFile.Text.Trim = "" Then
            MessageBox.Show(LM.T("Inserire il nome del file."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If chkCopiaFile.Checked AndAlso Not Directory.Exists(txtCartella.Text) Then
            MessageBox.Show(LM.T("Cartella non valida."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim op As New DatiOperazione
        op.Tipo = CType(cmbTipo.SelectedItem, TypeOperazione)
        op.Tempo = CInt(udMinuti.Value) * 60
        op.NomeFile = txtNomeFile.Text.Trim
        op.CopiaFile = chkCopiaFile.Checked
        op.DestinazioneFile = txtCartella.Text
        op.CopiaFtp = chkFtp.Checked
        op.IndirizzoFtp = txtIndirizzoFtp.Text.Trim
        op.CartellaFtp = txtCartellaFtp.Text.Trim
        op.UtenteFtp = txtUtenteFtp.Text
        op.PasswordFtp = txtPasswordFtp.Text
        Elenco.Operazioni.Add(op)
        Salva()
        Mostra()
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        Dim op = TryCast(lstOperazioni.SelectedItem, DatiOperazione)
        If op Is Nothing Then Exit Sub
        Elenco.Operazioni.Remove(op)
        Salva()
        Mostra()
    End Sub

    Private Sub chkAvvia_CheckedChanged(sender As Object, e As EventArgs) Handles chkAvvia.CheckedChanged
        Timer1.Enabled = chkAvvia.Checked
    End Sub

    ''' <summary>
    ''' Runs every operation whose interval (Tempo, seconds) has passed since its last run.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        For Each op As DatiOperazione In Elenco.Operazioni
            If (Date.Now - op.Data).TotalSeconds < op.Tempo Then Continue For
            op.Data = Date.Now
            Esegui(op)
        Next
    End Sub

    ''' <summary>
    ''' A failure is shown in the status line only, so the timer is never stopped by a message box.
    ''' </summary>
    Private Sub Esegui(ByVal op As DatiOperazione)
        Try
            Dim file As String = Path.Combine(Engine.Utils.Instance.GetTempPath(), op.GetNomeFile(Estensione(op.Tipo)))
            Esporta(op.Tipo, file)
            If op.CopiaFile Then IO.File.Copy(file, Path.Combine(op.DestinazioneFile, Path.GetFileName(file)), True)
            If op.CopiaFtp Then
                Using wc As New WebClient
                    wc.Credentials = New NetworkCredential(op.UtenteFtp, op.PasswordFtp)
                    Dim cartella As String = If(op.CartellaFtp = "", "", op.CartellaFtp.Trim("/"c) & "/")
                    wc.UploadFile(String.Format("ftp://{0}/{1}{2}", op.IndirizzoFtp, cartella, Path.GetFileName(file)), file)
                End Using
            End If
            lblStato.Text = String.Format("{0:T} {1}", Date.Now, op)
        Catch ex As Exception
            lblStato.Text = String.Format("{0:T} {1}: {2}", Date.Now, op, ex.Message)
        End Try
    End Sub

    Private Shared Function Estensione(ByVal tipo As TypeOperazione) As String
        Select Case tipo
            Case TypeOperazione.Excel : Return "xls"
            Case TypeOperazione.Obterex : Return "og4"
            Case TypeOperazione.Origare : Return "mdb"
            Case TypeOperazione.IOF, TypeOperazione.IOFEmma, TypeOperazione.IOFEmmaRelay : Return "xml"
            Case Else : Return "json"
        End Select
    End Function

    Private Sub Esporta(ByVal tipo As TypeOperazione, ByVal file As String)
        Select Case tipo
            Case TypeOperazione.Excel : ExpXls.Instance.ExpXlsClassifica(file)
            Case TypeOperazione.Json : ExportJson.Instance.Classifiche(file, False, Gara)
            Case TypeOperazione.JsonTrail : ExportJson.Instance.TrailData(file, Gara, "", False)
            Case TypeOperazione.JsonTrailAnswers : ExportJson.Instance.TrailData(file, Gara, "", True)
            Case TypeOperazione.Obterex
                Main.SalvaFile()
                IO.File.Copy(MyEngine.Instance.PercorsoFile, file, True)
            Case TypeOperazione.Origare : ExpOrigare.Instance.Esporta(file, False, False)
            Case TypeOperazione.IOF : ExportIof30.Instance.ExportResults(file, Gara)
            Case TypeOperazione.IOFEmma : ExportIof30.Instance.ExportResults(file, Gara, IofExtension.EmmaClient)
            Case TypeOperazione.IOFEmmaRelay : ExportIof30.Instance.ExportResultsTeam(file, Gara, IofExtension.EmmaClient)
        End Select
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

    Private Sub frmOperazioniAuto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Timer1.Stop()
    End Sub

End Class
