' Control panel form that edits a shared DatiControllo object and exports the selected screen as a
' PNG. The caller passes the screen settings, the race and the visual file to the constructor;
' each control handler writes its value back into Schermata and sets Modificato. Screen buttons
' choose the screen type, and UpdateBackground highlights the active one through the Bottoni map,
' which is filled in Load. Export reads the same settings to choose an IocVideo method, or copies
' a sponsor image. Timer1 polls Schermata for errors and shows them in the status box.
Imports System.Windows.Forms
Imports Obterex
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Evnovo
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Obterex.Langs
Imports Obterex.Engine.Enums

Public Class frmControlPanel

    ''' <summary>
    ''' Race data handed to the constructor; Export resolves category names against it.
    ''' </summary>
    Public Gara As DatiGara
    ''' <summary>
    ''' Settings object shared with the caller by reference, so every edit made here is seen by
    ''' whoever else holds it.
    ''' </summary>
    Public Schermata As DatiControllo
    ''' <summary>
    ''' When True, FormClosing closes without asking the user to confirm.
    ''' </summary>
    Public ChiusuraAutomatica As Boolean = False
    ''' <summary>
    ''' Maps each screen type to its button for highlighting. It stays empty until Load runs.
    ''' </summary>
    Dim Bottoni As New Dictionary(Of TipoSchermata, Button)
    Dim Video As Obterex.Prints.IocVideo
    ''' <summary>
    ''' True only when the visual file's mode is MultidaysTempo; it is passed to the individual
    ''' export methods.
    ''' </summary>
    Dim Multidays As Boolean

    Public Sub New(config As DatiControllo, gara As DatiGara, file As FileVisual)

        Me.Gara = gara
        Me.Schermata = config
        ' Taken from the file before InitializeComponent; the controls are not touched yet.
        Me.Multidays = file.ModVisual = ModalitaVisual.MultidaysTempo

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiorna valori 
        lblCategoria1.Text = Schermata.Categoria1
        ' The handlers are wired through Handles, so setting the values below can raise their
        ' change events. Those events write back to Schermata and set Modificato during
        ' construction.
        lblCategoria2.Text = Schermata.Categoria2
        ' Posizione is zero-based and the spinner is one-based: Posizione 0 shows as 1.
        ' Out-of-range values leave the spinner at its designer default.
        Dim start = Schermata.Posizione + 1
        If start >= udStart.Minimum AndAlso start <= udStart.Maximum Then
            udStart.Value = start
        End If
        chkStaffetta.Checked = Schermata.Staffetta

        For Each obj In file.Sponsors
            cmbSponsor.Items.Add(obj)
        Next
        ' Selecting index 0 raises SelectedIndexChanged, which stores the sponsor. Its call to
        ' UpdateBackground finds Bottoni still empty and only clears the status text.
        If cmbSponsor.Items.Count > 0 Then
            cmbSponsor.SelectedIndex = 0
        End If


        ' A value of 10 builds the renderer from GraficaCustom; any other value is looked up
        ' through IOCPrintConfig.GetConfig.
        If file.Grafica = 10 Then
            Video = New Obterex.Prints.IocVideo(file.GraficaCustom)
        Else
            Dim config2 = Obterex.Prints.IOCPrintConfig.GetConfig(file.Grafica)
            Video = New Obterex.Prints.IocVideo(config2)
        End If


    End Sub

    Private Sub cmdCategoria1_Click(sender As Object, e As EventArgs) Handles cmdCategoria1.Click
        Dim frm As New Engine.UI.frmSelectCategoria(MyEngine.Instance.Gara, False)
        ' The label and the setting change only when the dialog returns OK; cancelling keeps the
        ' previous category.
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblCategoria1.Text = frm.Categoria.Nome
            Schermata.Categoria1 = frm.Categoria.Nome
            Schermata.Modificato = True
        End If

    End Sub

    Private Sub cmdCategoria2_Click(sender As Object, e As EventArgs) Handles cmdCategoria2.Click
        Dim frm As New Engine.UI.frmSelectCategoria(MyEngine.Instance.Gara, False)
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            lblCategoria2.Text = frm.Categoria.Nome
            Schermata.Categoria2 = frm.Categoria.Nome
            Schermata.Modificato = True
        End If

    End Sub

    Private Sub chkStaffetta_CheckedChanged(sender As Object, e As EventArgs) Handles chkStaffetta.CheckedChanged
        Schermata.Staffetta = chkStaffetta.Checked
        Schermata.Modificato = True
        ' The relay branch of Export has no case for the double podium or the six-place podium, so
        ' their buttons are disabled in relay mode.
        cmdPodioDoppio.Enabled = Not chkStaffetta.Checked
        cmdPodio6.Enabled = Not chkStaffetta.Checked
    End Sub

    Private Sub udStart_ValueChanged(sender As Object, e As EventArgs) Handles udStart.ValueChanged
        ' Stores the displayed value minus one; a spinner value of 5 becomes Posizione 4.
        Schermata.Posizione = Convert.ToInt32(udStart.Value - 1)
        Schermata.Modificato = True
    End Sub

    Private Sub cmbSponsor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSponsor.SelectedIndexChanged
        ' TryCast yields Nothing if the selected item is not a DatiSponsor.
        Schermata.Sponsor = TryCast(cmbSponsor.SelectedItem, DatiSponsor)
        Schermata.Modificato = True
        UpdateBackground()
    End Sub

    Private Sub cmdGriglia_Click(sender As Object, e As EventArgs) Handles cmdGriglia.Click
        Schermata.Schermata = TipoSchermata.Griglia
        Schermata.Modificato = True
        UpdateBackground()
    End Sub

    Private Sub cmdAggiorna_Click(sender As Object, e As EventArgs) Handles cmdAggiorna.Click
        ' Only raises the refresh flag and Modificato; it does not change the screen type.
        Schermata.AggiornaFile = True
        Schermata.Modificato = True
    End Sub

    Private Sub cmdClassifica_Click(sender As Object, e As EventArgs) Handles cmdClassifica.Click
        Schermata.Schermata = TipoSchermata.Classifica
        Schermata.Modificato = True
        UpdateBackground()
    End Sub

    Private Sub cmdPodio_Click(sender As Object, e As EventArgs) Handles cmdPodio.Click
        Schermata.Schermata = TipoSchermata.Podio
        Schermata.Modificato = True
        UpdateBackground()
    End Sub
    Private Sub cmdPodioFlag_Click(sender As Object, e As EventArgs) Handles cmdPodioFlag.Click
        Schermata.Schermata = TipoSchermata.PodioFlag
        Schermata.Modificato = True
        UpdateBackground()
    End Sub
    Private Sub cmdPodioDoppio_Click(sender As Object, e As EventArgs) Handles cmdPodioDoppio.Click
        Schermata.Schermata = TipoSchermata.PodioDoppio
        Schermata.Modificato = True
        UpdateBackground()
    End Sub
    Private Sub cmdSponsor_Click(sender As Object, e As EventArgs) Handles cmdSponsor.Click
        Schermata.Schermata = TipoSchermata.Sponsor
        Schermata.Modificato = True
        UpdateBackground()
    End Sub
    Private Sub cmdPodio6_Click(sender As Object, e As EventArgs) Handles cmdPodio6.Click
        Schermata.Schermata = TipoSchermata.Podio6
        Schermata.Modificato = True
        UpdateBackground()
    End Sub


    Private Sub frmControlPanel_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not ChiusuraAutomatica Then
            ' The form closes on Yes; No sets e.Cancel and keeps it open.
            Dim r = MessageBox.Show(LM.T("Chiudere il pannello di controllo e la finestra di visualizzazione?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If r = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub UpdateBackground()

        ' Clears the status message so an error shown earlier does not stay after the user picks
        ' another screen.
        txtStatusMessage.Text = ""

        For Each schKey In Bottoni.Keys
            Dim Bottone = Bottoni(schKey)
            If schKey = Schermata.Schermata Then
                Bottone.BackColor = Color.LightGreen
            Else
                ' cmdAggiorna is not in Bottoni and is never recoloured, so its colour is the
                ' neutral reference.
                Bottone.BackColor = cmdAggiorna.BackColor
            End If
        Next

    End Sub

    Private Sub frmControlPanel_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        Dim rc = Screen.GetWorkingArea(Me)
        Me.Left = 0
        ' Puts the form at the left edge, 45 pixels above the bottom of the working area. With an
        ' area 1040 high and a form 300 high, Top is 695.
        Me.Top = rc.Height - Me.Height - 45

        Bottoni(TipoSchermata.Griglia) = cmdGriglia
        Bottoni(TipoSchermata.Classifica) = cmdClassifica
        Bottoni(TipoSchermata.Podio) = cmdPodio
        Bottoni(TipoSchermata.PodioDoppio) = cmdPodioDoppio
        Bottoni(TipoSchermata.PodioFlag) = cmdPodioFlag
        Bottoni(TipoSchermata.Sponsor) = cmdSponsor
        Bottoni(TipoSchermata.Podio6) = cmdPodio6

        ' This is the first call that finds Bottoni filled, so the button for the current screen
        ' is highlighted on open.
        UpdateBackground()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        If Schermata IsNot Nothing Then
            ' Errore is cleared after display, so each error is shown once, stamped with the local
            ' time it was noticed.
            If Schermata.Errore Then
                txtStatusMessage.Text = String.Format("[{0}] {1}", Now.ToLongTimeString, Schermata.MessaggioErrore)
                Schermata.Errore = False
            End If
        End If

    End Sub

    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click
        Dim dlg As New SaveFileDialog
        dlg.Filter = LM.T("File immagine (*.png)|*.png")

        ' For the sponsor screen the default name is the sponsor's name, or none if no sponsor is
        ' set. Other screens use the screen type and the first category, as in
        ' "Podio_<Categoria1>.png".
        If Schermata.Schermata = TipoSchermata.Sponsor Then
            If Schermata.Sponsor IsNot Nothing Then
                dlg.FileName = String.Format("{0}.png", Schermata.Sponsor.Nome)
            End If
        Else
            dlg.FileName = String.Format("{0}_{1}.png", Schermata.Schermata.ToString, Schermata.Categoria1)
        End If

        If (dlg.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
            Try
                ' Any exception from Export or the resource copy is shown in a message box rather
                ' than ending the program.
                Export(dlg.FileName)
            Catch ex As Exception
                Evnovo.Windows.MsgBoxEx.ShowException(ex)
            End Try
        End If

    End Sub
    Private Sub Export(file As String)
        ' caso sponsor
        If Schermata.Schermata = TipoSchermata.Sponsor Then
            ' With no sponsor chosen, nothing is written.
            If Schermata.Sponsor Is Nothing Then Exit Sub

            ' The literal "Default" selects the image embedded in the assembly. Any other value is
            ' a path that is copied, overwriting the target, and nothing happens if the source is
            ' missing.
            If Schermata.Sponsor.File = "Default" Then
                ExtractResourceToDisk("Visual.Obterex.png", file)
            Else
                If System.IO.File.Exists(Schermata.Sponsor.File) Then
                    System.IO.File.Copy(Schermata.Sponsor.File, file, True)
                End If
            End If
        Else
            ' Categories are found by name each time, so renamed or missing names depend on what
            ' GetCategoria returns.
            Dim Cat1 = Gara.GetCategoria(Schermata.Categoria1)
            Dim Cat2 = Gara.GetCategoria(Schermata.Categoria2)


            ' Relay mode supports only four screen types. Any other type in this branch writes no
            ' file.
            If Schermata.Staffetta Then

                Select Case Schermata.Schermata
                    Case TipoSchermata.Griglia
                        Video.ExportStartRelay(file, Gara, Cat1, Schermata.Posizione)
                    Case TipoSchermata.Classifica
                        Video.ExportResultRelay(file, Gara, 0, Cat1, Schermata.Posizione)
                    Case TipoSchermata.Podio
                        Video.ExportPodiumRelay(file, Gara, Cat1)
                    Case TipoSchermata.PodioFlag
                        Video.ExportPodiumRelay2(file, Gara, Cat1)
                End Select

            Else
                Select Case Schermata.Schermata
                    Case TipoSchermata.Griglia
                        Video.ExportStartList(file, Gara, Cat1, Schermata.Posizione)
                    Case TipoSchermata.Classifica
                        Video.ExportResultList(file, Gara, Cat1, Schermata.Posizione, Multidays)
                    Case TipoSchermata.Podio
                        ' The time checkbox is passed only to the single and six-place podiums.
                        Video.ExportPodium(file, Gara, Cat1, Multidays, chkTempoPodio.Checked)
                    Case TipoSchermata.PodioFlag
                        Video.ExportPodium2(file, Gara, Cat1, Multidays)
                    Case TipoSchermata.PodioDoppio
                        Video.ExportPodiumDouble(file, Gara, Cat1, Cat2, Multidays)
                    Case TipoSchermata.Podio6
                        Video.ExportPodium6(file, Gara, Cat1, Multidays, chkTempoPodio.Checked)
                End Select
            End If

        End If
    End Sub
    ''' <summary>
    ''' The resource name carries the assembly's namespace prefix, as in "Visual.Obterex.png".
    ''' Exceptions are not caught here and reach cmdEsporta_Click, which shows them.
    ''' </summary>
    Public Function ExtractResourceToDisk(ByVal ResourceName As String, ByVal FileToExtractTo As String) As Boolean
        Dim OutputStream As Stream = Nothing

        ' The resource is read from the assembly that holds this form.
        Dim Executing As Assembly = Assembly.GetExecutingAssembly()
        OutputStream = Executing.GetManifestResourceStream(ResourceName)
        ' FileMode.Create replaces an existing file at the target path.
        Using s2 As New FileStream(FileToExtractTo, FileMode.Create)
            ' The buffer holds Length+1 bytes, and Write is given Length bytes, which is the whole
            ' resource.
            Dim buffer As Byte() = New Byte(CInt(OutputStream.Length)) {}
            OutputStream.Read(buffer, 0, CInt(OutputStream.Length))
            s2.Write(buffer, 0, buffer.Length - 1)
            s2.Flush()
        End Using
    End Function

    Private Sub chkTempoPodio_CheckedChanged(sender As Object, e As EventArgs) Handles chkTempoPodio.CheckedChanged
        ' Stores the checkbox state, which Export reads directly from the control rather than from
        ' this field.
        Schermata.StampaTempoPodio = chkTempoPodio.Checked
        Schermata.Modificato = True
    End Sub
End Class
