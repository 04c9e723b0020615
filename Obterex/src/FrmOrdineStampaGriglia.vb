' A print-options dialog collects how a start list should be ordered and laid out, then hands the
' choices to its caller through public fields. Shared Save fields remember the last confirmed
' options across instances. The Load handler translates the form and restores the controls from
' those shared values. The print button's handler reads the controls into the public fields,
' copies them into the shared fields, and closes the dialog with OK.
Imports Obterex.Prints

Public Class FrmOrdineStampaGriglia

    Public Ordine As StartListOrder
    Public Inverso As Boolean
    Public F1 As Boolean
    Public AtletiPerRiga As Integer
    Public PosizioneSinistra As Boolean
    Public UnicaLista As Boolean
    Public Time As Boolean
    Public StampaPercorso As Boolean

    ''' <summary>
    ''' Shared fields persist for the process lifetime, so each new instance of the dialog opens
    ''' with the options last confirmed by the print button.
    ''' </summary>
    Private Shared SaveOrdine As StartListOrder = StartListOrder.TempoPartenza
    Private Shared SaveInverso As Boolean = False
    Private Shared SaveF1 As Boolean = False
    Private Shared SaveAtletiPerRiga As Integer = 3
    Private Shared SavePosizioneSinistra As Boolean = False
    Private Shared SaveUnicaLista As Boolean = False
    Private Shared SaveTime As Boolean = False
    Private Shared SaveStampaPercorso As Boolean = False

    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click
        ' If no order option is checked, Ordine keeps the value it already had.
        If optPettorale.Checked Then
            Ordine = StartListOrder.Pettorale
        ElseIf optTempoPartenza.Checked Then
            Ordine = StartListOrder.TempoPartenza
        ElseIf optTempoQualificazione.Checked Then
            Ordine = StartListOrder.TempoQualificazione
        ElseIf optOrdineInGriglia.Checked Then
            Ordine = StartListOrder.Ordine
        End If

        Inverso = chkOrdineInverso.Checked
        ' True selects the graphical layout, and false the list layout.
        F1 = optTipoGrafico.Checked
        AtletiPerRiga = CInt(udAtletiPerRiga.Value)
        PosizioneSinistra = optPosizioneSinistra.Checked
        UnicaLista = chkUnicaLista.Checked
        Time = chkStampaTempo.Checked
        StampaPercorso = chkStampaPercorso.Checked

        ' The shared fields are updated only here, so cancelling the dialog keeps the previous
        ' choices for next time.
        SaveOrdine = Ordine
        SaveInverso = Inverso
        SaveF1 = F1
        SaveAtletiPerRiga = AtletiPerRiga
        SavePosizioneSinistra = PosizioneSinistra
        SaveUnicaLista = UnicaLista
        SaveTime = Time
        SaveStampaPercorso = StampaPercorso

        ' Setting DialogResult closes a modally shown form, so callers should read the public
        ' fields only after an OK result.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmOrdineStampaGriglia_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        optPettorale.Checked = (SaveOrdine = StartListOrder.Pettorale)
        optTempoPartenza.Checked = (SaveOrdine = StartListOrder.TempoPartenza)
        optTempoQualificazione.Checked = (SaveOrdine = StartListOrder.TempoQualificazione)
        optOrdineInGriglia.Checked = (SaveOrdine = StartListOrder.Ordine)
        udAtletiPerRiga.Value = SaveAtletiPerRiga
        chkUnicaLista.Checked = SaveUnicaLista
        chkOrdineInverso.Checked = SaveInverso
        ' Both side options are set explicitly so the restored state does not depend on the
        ' designer's defaults.
        optPosizioneDestra.Checked = (Not SavePosizioneSinistra)
        optPosizioneSinistra.Checked = SavePosizioneSinistra
        chkStampaTempo.Checked = SaveTime
        chkStampaPercorso.Checked = SaveStampaPercorso

        optTipoLista.Checked = (Not SaveF1)
        optTipoGrafico.Checked = SaveF1
    End Sub


End Class
