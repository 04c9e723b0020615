' Athlete edit form: this part sets which buttons are visible from vacant mode and the race stage,
' keeps the entry fee up to date, and handles clearing the club and searching for an athlete. The
' fee is recalculated through CalcolaQuota when the rental box changes, when the category text
' changes outside loading, and when the calculate button is pressed. Manual fee entry decides
' whether the euro and cents boxes can be edited. The search button opens a dialog, switches the
' nation list if the dialog returns one, then loads the chosen athlete.
Imports Obterex.Engine
Imports Obterex.Impex
Imports Obterex.Symbols


Partial Public Class frmModificaAtleti
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents CmdStampa As System.Windows.Forms.Button
	Public WithEvents ChkPagato As System.Windows.Forms.CheckBox
	Private WithEvents cmdCallero As DevAge.Windows.Forms.ButtonMultiSelection
	Public WithEvents txtCognome As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents cmbNazioneSocieta As System.Windows.Forms.ComboBox
	Public WithEvents cmbElenco As System.Windows.Forms.ComboBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lblWRE As System.Windows.Forms.Label
	Public WithEvents txtWRE As System.Windows.Forms.TextBox
	Public WithEvents chkLancioStaffetta As System.Windows.Forms.CheckBox
	Public WithEvents cmdTermica As System.Windows.Forms.Button
	Public WithEvents cmdStampaCartellino As System.Windows.Forms.Button
	Public WithEvents cmdDescrizionePunti As System.Windows.Forms.Button
	Public WithEvents lblRFID As System.Windows.Forms.Label
	Public WithEvents txtRFID As System.Windows.Forms.TextBox
	Public WithEvents cmdEtichetta As System.Windows.Forms.Button
	Public WithEvents cmdAggiungiSocieta As System.Windows.Forms.Button
	Public WithEvents cmdAbilitaCategoria As System.Windows.Forms.Button
	Public WithEvents cmdDisabilitaCategoria As System.Windows.Forms.Button
	Public WithEvents cmbVariante As System.Windows.Forms.ComboBox
	Public WithEvents lblVariante As System.Windows.Forms.Label
	Public WithEvents txtCard2 As System.Windows.Forms.TextBox
	Public WithEvents lblCard2 As System.Windows.Forms.Label
    Public WithEvents lblCompensazione As Label
#End Region

    ''' <summary>
    ''' Reads the engine singleton's current race on every access, so the visibility rules use the
    ''' race stage at the moment the form is built.
    ''' </summary>
    Private ReadOnly Property Gara() As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Runs the parameterless constructor first so the designer controls exist before their
    ''' visibility is set. Print, card and label buttons show for vacant entries or from race stage
    ''' Griglie on. The paid box shows for vacant entries or from stage PreGaraChiuso on.
    ''' </summary>
    Public Sub New(ByVal at As Dati.DatiAtleta, Optional ByVal vacanti As Boolean = False, Optional ByVal isObterexExe As Boolean = True)
        MyClass.New()
        Atleta = at
        FormVacanti = vacanti
        CmdStampa.Visible = FormVacanti Or Gara.StatoGara >= Enums.TypeStatoGara.Griglie
        cmdTermica.Visible = FormVacanti Or Gara.StatoGara >= Enums.TypeStatoGara.Griglie
        cmdStampaCartellino.Visible = FormVacanti Or Gara.StatoGara >= Enums.TypeStatoGara.Griglie
        ' The points description button also needs a single-course race, so it stays hidden in
        ' multi-course races even for vacant entries.
        cmdDescrizionePunti.Visible = (FormVacanti Or Gara.StatoGara >= Enums.TypeStatoGara.Griglie) AndAlso Not Gara.MultiPercorso
        cmdEtichetta.Visible = FormVacanti Or Gara.StatoGara >= Enums.TypeStatoGara.Griglie
        ' In vacant mode the category cannot be changed and the T and P boxes are hidden.
        CmbCategoria.Enabled = Not FormVacanti
        ChkPagato.Visible = FormVacanti Or Gara.StatoGara >= Enums.TypeStatoGara.PreGaraChiuso
        chkT.Visible = Not FormVacanti
        chkP.Visible = Not FormVacanti
        IsObterex = isObterexExe
    End Sub

    ''' <summary>
    ''' Unlike the category handler, this has no LoadInProgress guard, so setting the rental box
    ''' while loading also recalculates the fee.
    ''' </summary>
    Private Sub ChkNoleggio_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ChkNoleggio.CheckStateChanged
        CalcolaQuota()
    End Sub
    Private Sub ChkQuotaManuale_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ChkQuotaManuale.CheckStateChanged
        ' Only switches the euro and cents boxes on or off; clearing manual mode does not
        ' recalculate the fee.
        If ChkQuotaManuale.Checked Then
            txtEuro.Enabled = True
            txtCent.Enabled = True
        Else
            txtEuro.Enabled = False
            txtCent.Enabled = False
        End If
    End Sub
    Private Sub CmbCategoria_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmbCategoria.TextChanged
        ' The LoadInProgress guard stops category changes made while the form is being filled from
        ' recalculating the fee.
        If Not LoadInProgress Then CalcolaQuota()
    End Sub
    Private Sub Cmd0_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Cmd0.Click
        ' Turning manual mode on first makes the euro and cents boxes editable through the
        ' CheckStateChanged handler, then 0 euro and 0 cents give a free entry.
        ChkQuotaManuale.Checked = True
        txtEuro.Text = "0"
        txtCent.Text = "0"
    End Sub

    Private Sub CmdCalcola_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdCalcola.Click
        CalcolaQuota()
    End Sub

    Private Sub CmdCancellaSocieta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdCancellaSocieta.Click
        ' Clears both the club code and the club name, then moves focus to the code box so a new
        ' code can be typed.
        TxtCodiceSocieta.Text = ""
        TxtSocieta.Text = ""
        TxtCodiceSocieta.Focus()
    End Sub

    Private Sub cmdCerca_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCerca.Click
        ' Passes the selected nation list to the search, or Nothing if the selected item is not an
        ' ElencoNazione.
        Using f As New frmCercaAtleti(TryCast(cmbElenco.SelectedItem, Dati.ElencoNazione))
        f.ShowDialog()
        ' A Nothing athlete means the dialog closed without a choice, and the form stays
        ' unchanged.
        If Not f.Atleta Is Nothing Then
            If Not f.Elenco Is Nothing Then
                ' Switches to the athlete's list before CaricaDati runs, so the list is set when
                ' the data is loaded.
                CaricaNazione(cmbElenco, f.Elenco.Codice)
            End If
            CaricaDati(f.Atleta)
        End If
        End Using
    End Sub

End Class
