' Lists the IPv4 addresses of this machine as URLs for the built-in web server, shows whether that
' server is running, and lets the user copy the list or restart the server. On load it resolves
' the host name to its addresses, keeps the IPv4 ones, adds the configured port, and resizes the
' form to fit.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class frmIndirizziIp

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub frmIndirizziIp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        ' A Nothing server means it is not running, so the "active" label is hidden and reset is
        ' disabled.
        If Obterex.Net.ORHttpServer.Server Is Nothing Then
            lblAttivo.Visible = False
            cmdReset.Enabled = False
        Else
            lblSpento.Visible = False
        End If
        Dim strHostName As String
        Dim iphe As System.Net.IPAddress()
        'Get the Machine Name
        strHostName = System.Net.Dns.GetHostName()
        'Get the Host IP Address(s)
        iphe = System.Net.Dns.GetHostAddresses(strHostName)
        lblIndirizzi.Text = ""
        Dim port As String = ""
        If MyEngine.Instance.Opzioni.WebServerPort <> 80 Then
            port = String.Format(":{0}", MyEngine.Instance.Opzioni.WebServerPort)
        End If
        For Each ipaddr As System.Net.IPAddress In iphe
            If Not ipaddr.IsIPv6LinkLocal AndAlso Not ipaddr.IsIPv6Multicast Then
                If Not ipaddr.IsIPv6SiteLocal Then
                    ' Only IPv4 addresses are kept, and each one is written on its own line.
                    If ipaddr.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                        lblIndirizzi.Text = String.Format("{0}http://{1}{2}/{3}", lblIndirizzi.Text, ipaddr, port, ControlChars.NewLine)
                    End If
                End If
            End If
        Next
        ' Setting the height from the label's bottom edge keeps every listed line visible.
        Me.Height = lblIndirizzi.Top + lblIndirizzi.Height + 40
    End Sub

    Private Sub cmdCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopia.Click
        System.Windows.Forms.Clipboard.SetText(lblIndirizzi.Text)
    End Sub

    Private Sub cmdReset_Click(sender As Object, e As EventArgs) Handles cmdReset.Click
        If MessageBox.Show(LM.T("Resettare il server?"), LM.T("Reset"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            frmMain.Instance.StopWebServer()
            System.Threading.Thread.Sleep(500)
            frmMain.Instance.StartWebServer()
        End If
    End Sub
End Class
