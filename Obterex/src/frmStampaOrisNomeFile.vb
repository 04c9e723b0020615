''' <summary>
''' A dialog that builds a fixed-layout file name from coded selections (sport, gender, discipline,
''' phase, report) plus free-text unit and version fields, and stores those choices in the current
''' race's StampaOris settings. The constructor pre-selects each combo from the saved settings.
''' Every selection or text change rebuilds the name in txtNomeFile through FormatName. On print,
''' the typed name is validated and copied to the public Text field, the choices are saved, the main
''' form is notified, and the dialog closes with OK.
''' </summary>
Public Class frmStampaOrisNomeFile

    ''' <summary>
    ''' Read through the engine singleton on every access, so loading and saving always target
    ''' whichever race is current at that moment.
    ''' </summary>
    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' The combos are filled after InitializeComponent, so the handlers are already wired, and each
    ''' default selection or text assignment triggers FormatName. The name box is therefore already
    ''' composed when the form is first shown.
    ''' </summary>
    Sub New(ByVal report As String)
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        LoadCombo(cmbSport, "Sport", Gara.StampaOris.FNSport)
        LoadCombo(cmbSesso, "Gender", Gara.StampaOris.FNGender)
        LoadCombo(cmbFase, "Phase", Gara.StampaOris.FNPhase)
        LoadCombo(cmbDisciplina, "Discipline", Gara.StampaOris.FNDiscipline)
        txtBatteria.Text = Gara.StampaOris.FNEventUnit
        txtVersione.Text = Gara.StampaOris.FNVersion

        LoadCombo(cmbReport, "Reports", Gara.StampaOris.FNReport)

    End Sub

    ''' <summary>
    ''' If no code's Name equals defaultValue, nothing is selected and FormatName writes dashes for
    ''' that field. If several codes match, the last one stays selected.
    ''' </summary>
    Private Sub LoadCombo(ByVal cmb As ComboBox, ByVal key As String, ByVal defaultValue As String)
        cmb.Items.Clear()
        Dim lst As List(Of Engine.Managers.OrisCode) = Engine.Managers.OrisCodes.Instance.GetValues(key)
        For Each ele As Engine.Managers.OrisCode In lst
            cmb.Items.Add(ele)
            If defaultValue = ele.Name Then
                cmb.SelectedItem = ele
            End If
        Next
    End Sub

    Private Sub frmStampaOrisNomeFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    ''' <summary>
    ''' Holds the accepted file name after a successful print. Cancel resets it to an empty string.
    ''' </summary>
    Public Text As String
    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
        Text = txtNomeFile.Text
        ' An empty name, or one containing any character that is invalid in a file name, leaves
        ' the dialog open with a warning.
        If String.IsNullOrEmpty(Text) OrElse Text.IndexOfAny(IO.Path.GetInvalidFileNameChars) >= 0 Then
            MessageBox.Show(LM.T("Nome file non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Settings are saved before the main form is notified. Setting DialogResult last is what
        ' closes the modal dialog.
        Salva()
        frmMain.Instance.ModificaFile()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Text = ""
    End Sub

    Private Sub cmbSport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSport.SelectedIndexChanged
        FormatName()
    End Sub

    Private Sub cmbSesso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSesso.SelectedIndexChanged
        FormatName()
    End Sub

    Private Sub cmbDisciplina_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDisciplina.SelectedIndexChanged
        FormatName()
    End Sub

    Private Sub cmbFase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFase.SelectedIndexChanged
        FormatName()
    End Sub

    Private Sub txtBatteria_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBatteria.TextChanged
        FormatName()
    End Sub

    Private Sub txtVersione_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVersione.TextChanged
        FormatName()
    End Sub

    ''' <summary>
    ''' The first five fields are right-padded with dashes and cut to fixed widths of 3, 1, 18, 4
    ''' and 8, giving 34 characters. For example, sport "SWM", gender "W", discipline "FREE", phase
    ''' "FNL", unit "1", report "R1" and version "2" give "SWMW", then "FREE" plus 14 dashes, then
    ''' "FNL-1-------_R1 2".
    ''' </summary>
    Private Sub FormatName()
        Dim nn As String = ""
        Dim oc As Engine.Managers.OrisCode = cmbSport.SelectedItem
        If oc Is Nothing Then
            nn += "---"
        Else
            nn += oc.Name.PadRight(3, "-").Substring(0, 3)
        End If
        oc = cmbSesso.SelectedItem
        ' An empty gender name also yields a dash, because Substring(0, 1) would throw on an empty
        ' string.
        If oc Is Nothing OrElse oc.Name.Length < 1 Then
            nn += "-"
        Else
            nn += oc.Name.Substring(0, 1)
        End If
        oc = cmbDisciplina.SelectedItem
        If oc Is Nothing Then
            nn += New String("-", 18)
        Else
            nn += oc.Name.PadRight(18, "-").Substring(0, 18)
        End If
        oc = cmbFase.SelectedItem
        If oc Is Nothing Then
            nn += New String("-", 4)
        Else
            nn += oc.Name.PadRight(4, "-").Substring(0, 4)
        End If
        nn += txtBatteria.Text.PadRight(8, "-").Substring(0, 8)

        ' The report name is neither padded nor truncated, so everything after the underscore
        ' varies in length.
        oc = cmbReport.SelectedItem
        If oc Is Nothing Then
            nn += "_"
        Else
            nn += "_" + oc.Name
        End If

        nn += " "
        nn += txtVersione.Text
        txtNomeFile.Text = nn
    End Sub

    ''' <summary>
    ''' Fields whose combo has no selection keep their previous saved value. The unit and version
    ''' text are always stored, even when empty.
    ''' </summary>
    Private Sub Salva()
        Dim oc As Engine.Managers.OrisCode
        oc = cmbSport.SelectedItem
        If oc IsNot Nothing Then Gara.StampaOris.FNSport = oc.Name

        oc = cmbSesso.SelectedItem
        If oc IsNot Nothing Then Gara.StampaOris.FNGender = oc.Name

        oc = cmbDisciplina.SelectedItem
        If oc IsNot Nothing Then Gara.StampaOris.FNDiscipline = oc.Name

        oc = cmbFase.SelectedItem
        If oc IsNot Nothing Then Gara.StampaOris.FNPhase = oc.Name
        Gara.StampaOris.FNEventUnit = txtBatteria.Text

        oc = cmbReport.SelectedItem
        If oc IsNot Nothing Then Gara.StampaOris.FNReport = oc.Name

        Gara.StampaOris.FNVersion = txtVersione.Text


    End Sub

    Private Sub cmbReport_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReport.SelectedIndexChanged
        FormatName()
    End Sub
End Class
