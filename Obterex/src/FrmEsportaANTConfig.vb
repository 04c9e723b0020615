' Edits the ANT export settings kept on the engine's current race and can write them to an INI
' file. On load the combo boxes are filled, then Apri copies Gara.ANT into the controls. Salva
' copies the controls back, and both the Save and Export buttons call it before closing with OK.
' The position of each combo box item is cast directly to and from an enum or a route name, so the
' list order matters. The web server buttons fill the URL boxes with an address on this PC.
Imports System.Net.Sockets
Imports System.Net

Imports Evnovo.Nations.Ant
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Imports Obterex.Impex

Public Class FrmEsportaANTConfig
    ''' <summary>
    ''' Reads MyEngine.Instance.Gara on every access, so all reads and writes go to whatever race
    ''' the engine currently holds.
    ''' </summary>
    Private ReadOnly Property Gara As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        OpenLink("http://ant.yq.cz/")
    End Sub

    Private Sub FrmEsportaANTConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Translate
        LM.Translate(Me, Me.ToolTip1)
        ' The position of each item is its ANTUpdateFrequency value, because Apri and Salva cast
        ' SelectedIndex directly. Reordering or inserting items changes what gets saved.
        cmbAggiornamento.Items.Clear()
        cmbAggiornamento.Items.Add(LM.T("Manuale"))
        cmbAggiornamento.Items.Add(LM.T("Automatico"))
        cmbAggiornamento.Items.Add(LM.T("Ogni") & " 5")
        cmbAggiornamento.Items.Add(LM.T("Ogni") & " 10")
        cmbAggiornamento.Items.Add(LM.T("Ogni") & " 15")
        cmbAggiornamento.Items.Add(LM.T("Ogni") & " 20")
        cmbAggiornamento.SelectedIndex = 0

        cmbModalitaInvio.Items.Clear()
        cmbModalitaInvio.Items.Add(LM.T("Completo"))
        cmbModalitaInvio.Items.Add(LM.T("Incrementale"))
        cmbModalitaInvio.SelectedIndex = 0

        cmbPercorso.Items.Clear()
        For Each per In Gara.Percorsi.Values
            cmbPercorso.Items.Add(per)
        Next
        ' With no routes, nothing is selected, and Salva will then store an empty route name.
        If cmbPercorso.Items.Count > 0 Then cmbPercorso.SelectedIndex = 0

        ' Apri must run after the combo boxes are filled, or assigning SelectedIndex from the
        ' saved enums would be out of range.
        Apri()

        ' The three web server buttons are enabled only when VerificaVersione passes. Otherwise
        ' they keep their designer state.
        If VerificaVersione(TypeVersione.Professional, Module1.ExtraFunction.None, True) Then
            cmdWebServerIni.Enabled = True
            cmdWebServerStartlist.Enabled = True
            cmdWebServerResult.Enabled = True
        End If

        'Nome gara default
        If String.IsNullOrEmpty(txtDescrizioneGara.Text) Then txtDescrizioneGara.Text = Gara.DescrizioneGara
    End Sub

    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click
        EsportaIniFile()
    End Sub

    Private Sub Apri()
        Dim ant = Gara.ANT
        txtEventid.Text = ant.EventId
        txtDescrizioneGara.Text = ant.EventDescription
        chkFileIniUrl.Checked = ant.ExportIniFile
        txtIniFile.Text = ant.IniFileUrl
        chkStartList.Checked = ant.ExportStartList
        optEsportaStartList.Checked = ant.ExportFullStartList
        optStartListUrl.Checked = ant.ExportStartListUrl
        txtStartListUrl.Text = ant.StartListUrl
        chkResultUrl.Checked = ant.ExportResults
        txtResult.Text = ant.ExportResultsUrl
        cmbAggiornamento.SelectedIndex = CInt(ant.ResultsFrequency)
        cmbModalitaInvio.SelectedIndex = CInt(ant.ResultsMode)

        cmbPercorso.SelectedItem = Gara.GetPercorso(ant.Percorso)
    End Sub

    Private Sub Salva()
        Dim ant = Gara.ANT
        ant.EventId = txtEventid.Text
        ' The event date is not editable here. It always comes from the race date.
        ant.EventDate = Gara.DataGara
        ant.EventDescription = txtDescrizioneGara.Text
        ant.ExportIniFile = chkFileIniUrl.Checked
        ant.IniFileUrl = txtIniFile.Text
        ant.ExportStartList = chkStartList.Checked
        ant.ExportFullStartList = optEsportaStartList.Checked
        ant.ExportStartListUrl = optStartListUrl.Checked
        ant.StartListUrl = txtStartListUrl.Text
        ant.ExportResults = chkResultUrl.Checked
        ant.ExportResultsUrl = txtResult.Text
        ant.ResultsFrequency = CType(cmbAggiornamento.SelectedIndex, ANTUpdateFrequency)
        ant.ResultsMode = CType(cmbModalitaInvio.SelectedIndex, ANTUpdateMode)

        ' TryCast gives Nothing when no route is selected, and that case is saved as an empty
        ' name.
        Dim nPer = TryCast(cmbPercorso.SelectedItem, DatiPercorso)
        If nPer IsNot Nothing Then
            ant.Percorso = nPer.Nome
        Else
            ant.Percorso = ""
        End If
    End Sub

    Private Sub EsportaIniFile()
        'Salva dati
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Filter = "ANT Ini File (*.ini)|*.ini"
        ' Cancelling returns before Salva, so the stored settings stay untouched.
        If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' Saving first means Gara.ANT matches the controls when it is passed to ExportINI.
        Salva()

        ''''''''''''''''''''''''''''''''
        'Generazione file INI
        Dim nPer = TryCast(cmbPercorso.SelectedItem, DatiPercorso)
        Try
            ANTExport.Instance.ExportINI(SaveFileDialog1.FileName, Gara, Gara.ANT, nPer)
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try

        Salva()
        ' The dialog closes with OK even when ExportINI threw, because the Catch only shows the
        ' message.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdSalva_Click(sender As Object, e As EventArgs) Handles cmdSalva.Click
        Salva()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#Region "WEBSERVER"
    ''' <summary>
    ''' Ritorna IP del PC
    ''' </summary>
    Private Function GetWebServerIp(ByVal fileName As String) As String
        Dim strHostName As String
        strHostName = System.Net.Dns.GetHostName()
        Dim addrHOSTNAME As IPAddress() = System.Net.Dns.GetHostAddresses(strHostName)

        Dim port As String = ""
        If MyEngine.Instance.Opzioni.WebServerPort <> 80 Then port = String.Format(":{0}", MyEngine.Instance.Opzioni.WebServerPort)

        For Each lP As IPAddress In addrHOSTNAME
            ' IPv6 link-local, multicast and site-local addresses are skipped. Of the rest, the
            ' first IPv4 address in the order DNS returns them wins.
            If lP.IsIPv6LinkLocal OrElse lP.IsIPv6Multicast OrElse lP.IsIPv6SiteLocal Then
            ElseIf lP.AddressFamily = AddressFamily.InterNetwork Then
                Return String.Format("http://{0}{1}/{2}", lP, port, fileName)
            End If
        Next
        ' When the host has no IPv4 address, only the bare file name is returned, not a URL.
        Return fileName
    End Function

    ''' <summary>
    ''' Each of these buttons overwrites its text box with a fresh URL, losing any value typed
    ''' there.
    ''' </summary>
    Private Sub cmdWebServerIni_Click(sender As Object, e As EventArgs) Handles cmdWebServerIni.Click
        txtIniFile.Text = GetWebServerIp("antconfig.ini")
    End Sub

    Private Sub cmdWebServerStartlist_Click(sender As Object, e As EventArgs) Handles cmdWebServerStartlist.Click
        txtStartListUrl.Text = GetWebServerIp("antstartlist.txt")
    End Sub

    Private Sub cmdWebServerResult_Click(sender As Object, e As EventArgs) Handles cmdWebServerResult.Click
        txtResult.Text = GetWebServerIp("antupload.html")
    End Sub
#End Region

End Class
