' Main-form handlers for the monitor and graphics settings, which copy control values straight
' into the shared File settings object. Helpers open a race by its day number, download the race
' file from a web server and place a form on a chosen screen. LoadConfigs fills the shared list of
' allowed layouts from codes in the engine options. Choosing a layout in the graphics combo stores
' it and enables the custom-layout editor only for Custom.
Imports Obterex.Engine.Dati
Imports Obterex.Engine
Imports System.IO
Imports System.Net
Imports Obterex
Imports Obterex.Prints
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Same 1-based day lookup as in the category form: a day past the last race throws with the
    ''' day number as given.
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
    ''' Downloads gara.og4 from the configured server into the given path; any failure is passed on
    ''' to the caller.
    ''' </summary>
    Private Sub ApriWebServer(ByVal temp As String)
        Try
            Dim server = CheckWebServerAddress(File.Http)
            Dim url = String.Format("{0}/gara.og4", server)
            Using client As New WebClient
                client.DownloadFile(New Uri(url), temp)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes one trailing slash so that appending "/gara.og4" does not give a double slash; "x//"
    ''' becomes "x/", and Nothing is returned unchanged.
    ''' </summary>
    Public Function CheckWebServerAddress(ByVal server As String) As String
        If server IsNot Nothing Then
            If server.EndsWith("/") Then
                server = server.Substring(0, server.Length - 1)
            End If
        End If
        Return server
    End Function

    Private Sub optModalitaAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optModalitaAuto.CheckedChanged
        CartellaOpzioni.Enabled = optModalitaAuto.Checked
        File.ModAutomatica = optModalitaAuto.Checked
    End Sub

    ''' <summary>
    ''' The monitor number is a 0-based index into Screen.AllScreens; a number past the last screen
    ''' does nothing. The window is made Normal first so the new position takes effect, then
    ''' maximized on that screen.
    ''' </summary>
    Public Sub MoveToMonitor(ByVal form As Form, ByVal monitor As Integer)
        If monitor >= Screen.AllScreens.Length Then
            Exit Sub
        End If
        Dim scr = Screen.AllScreens(monitor)
        If scr Is Nothing Then
            Exit Sub
        End If
        form.WindowState = FormWindowState.Normal
        Dim bounds = scr.WorkingArea
        form.Left = bounds.Left + 1
        form.Top = bounds.Top + 1
        form.Width = bounds.Width + 1
        form.Height = bounds.Height + 1
        form.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub udMonitor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udMonitor.ValueChanged
        ' The up-down Value is a Decimal and is converted to the type of Monitor on assignment.
        File.Monitor = udMonitor.Value
    End Sub

    Private Sub cmdSponsorDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSponsorDefault.Click
        Dim sponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)
        If sponsor IsNot Nothing Then
            ' The sponsor keeps the "Default" text as its file, while the text box is emptied.
            sponsor.File = "Default"
            txtFileSponsor.Text = ""
        End If
    End Sub

    Private Sub chkTV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTV.CheckedChanged
        File.TV = chkTV.Checked
    End Sub

    Private Sub chkCloseButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCloseButton.CheckedChanged
        File.CloseButton = chkCloseButton.Checked
    End Sub

    ''' <summary>
    ''' This list is shared by every instance; LoadConfigs clears and refills it.
    ''' </summary>
    Friend Shared AllowedConfigs As New List(Of IOCConfigs)

    ''' <summary>
    ''' The codes are tested in order and only the first match counts. The first code allows every
    ''' IOCConfigs value, the other three allow only Custom, and with no match the list stays empty.
    ''' </summary>
    Private Sub LoadConfigs()
        AllowedConfigs.Clear()

        If MyEngine.Instance.Opzioni.Extra.Contains(281979) Then
            For Each tp As IOCConfigs In [Enum].GetValues(GetType(IOCConfigs))
                AllowedConfigs.Add(tp)
            Next
        ElseIf MyEngine.Instance.Opzioni.Extra.Contains(229992) Then
            AllowedConfigs.Add(IOCConfigs.Custom)
        ElseIf MyEngine.Instance.Opzioni.Extra.Contains(444844) Then
            AllowedConfigs.Add(IOCConfigs.Custom)
        ElseIf MyEngine.Instance.Opzioni.Extra.Contains(733444) Then
            AllowedConfigs.Add(IOCConfigs.Custom)
        End If
    End Sub

    Private Sub cmbTipoGrafica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoGrafica.SelectedIndexChanged
        ' SelectedItem goes through CInt, so the items must be IOCConfigs or numeric values.
        ' Custom layout editing is enabled only for Custom.
        File.Grafica = CInt(cmbTipoGrafica.SelectedItem)
        If File.Grafica = IOCConfigs.Custom Then
            cmdGraficaCustom.Enabled = True
        Else
            cmdGraficaCustom.Enabled = False
        End If
    End Sub

    Private Sub cmdGraficaCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGraficaCustom.Click
        ' The dialog starts from the current custom layout, and its Config replaces it only when
        ' the dialog closes with OK.
        Using ia As New FrmVideo(File.GraficaCustom)
            If ia.ShowDialog = Windows.Forms.DialogResult.OK Then
                File.GraficaCustom = ia.Config
            End If
        End Using
    End Sub

End Class
