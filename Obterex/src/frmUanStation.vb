' Starts the external Obterex.UanStation.exe from the application folder, using the serial port,
' baud rate and server chosen in this form. The load handler fills the detected port list and a
' fixed list of baud rates. cmdEsegui_Click builds the command line and starts the process without
' waiting for it.
Imports System.IO
Public Class FrmUanStation
    Private Sub FrmUanStation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmbPorts.Items.Clear()
        For Each p In Evnovo.Utils.Instance.GetComPorts(Environment.OSVersion.Version.Major >= 6)
            cmbPorts.Items.Add(p)
        Next

        If cmbPorts.Items.Count > 0 Then
            cmbPorts.SelectedIndex = 0
        End If

        cmbBaudRate.Items.Clear()
        cmbBaudRate.Items.Add("1200")
        cmbBaudRate.Items.Add("2400")
        cmbBaudRate.Items.Add("4800")
        cmbBaudRate.Items.Add("9600")
        cmbBaudRate.Items.Add("19200")
        cmbBaudRate.Items.Add("38400")
        cmbBaudRate.Items.Add("57600")
        cmbBaudRate.Items.Add("115200")
        ' Index 5 selects 38400 baud as the default.
        cmbBaudRate.SelectedIndex = 5


    End Sub

    Private Sub cmdEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsegui.Click

        Dim port = TryCast(cmbPorts.SelectedItem, Evnovo.ComPort)
        ' Nothing is launched when no port is listed or selected.
        If port Is Nothing Then Exit Sub


        Dim pi As New ProcessStartInfo
        pi.FileName = Path.Combine(My.Application.Info.DirectoryPath, "Obterex.UanStation.exe")

        ' Double quotes are stripped because the baud rate and server are wrapped in quotes on the
        ' command line. " -f" is appended only when chkFinish is checked.
        pi.Arguments = String.Format(" -p {0} -b ""{1}"" -s ""{2}""{3}", port.PortName, _
                                     cmbBaudRate.Text.Replace("""", ""), txtServer.Text.Replace("""", ""), _
                                     IIf(chkFinish.Checked, " -f", ""))

        Process.Start(pi)
    End Sub
End Class
