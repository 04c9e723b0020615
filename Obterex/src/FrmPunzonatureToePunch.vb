''' <summary>
''' Read-only view of one athlete's punches against the trail course points, with one icon-marked
''' row per course point showing the punch time and any double-answer or out-of-time warning. The
''' list is rebuilt from the athlete by the load handler, by UpdateLista when the caller switches
''' athlete, and after warnings are cleared. The clear button resets the warning flags on every
''' punch in place and then redraws the list.
''' </summary>
Public Class FrmPunzonatureToePunch


    ''' <summary>
    ''' The values are passed as image indices to ListPunti.Items.Add, so their order must match the
    ''' image list used by the ListView.
    ''' </summary>
    Private Enum LanterneIndex
        Lanterna = 0
        Ok
        Attenzione
        Question
        Errore
        Doppia
        PuntoStart
        PuntoStop
    End Enum

    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' The athlete currently shown; it is replaced by UpdateLista and read by the load and clear
    ''' handlers.
    ''' </summary>
    Private Atleta As Engine.Dati.DatiAtleta
    Public Sub New(ByVal at As Engine.Dati.DatiAtleta)
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().
        Atleta = at
    End Sub

    ''' <summary>
    ''' Lets an open form switch to another athlete without being recreated.
    ''' </summary>
    Public Sub UpdateLista(ByVal at As Engine.Dati.DatiAtleta)
        Atleta = at
        CaricaListPunti(at)
    End Sub


    ''' <summary>
    ''' Clears the list first, so a null athlete or a missing course leaves it empty.
    ''' </summary>
    Private Sub CaricaListPunti(ByVal at As Engine.Dati.DatiAtleta)
        ListPunti.Items.Clear()

        If at Is Nothing Then
            Exit Sub
        End If


        Dim it As ListViewItem
        Dim idx As LanterneIndex
        Dim pp As Engine.Dati.DatiPercorso
        pp = Gara.GetPercorso(at)
        If pp Is Nothing Then
            Exit Sub
        End If
        Dim aPunti As List(Of Engine.Dati.DatiPuntoPercorsoTrail)
        aPunti = pp.GetPuntiTrail(Gara, at)

        Dim dPunti As New Dictionary(Of String, Integer)
        Dim punti As String = ""
        Dim nome As String = ""
        Dim ater As Boolean = False
        Dim c As Integer = 0
        Dim WarningADoppioCodice As Boolean = False
        ' Course points and the athlete's punches are paired by position t, so at.PuntiTrail must
        ' have at least as many entries as aPunti.
        For t As Integer = 0 To aPunti.Count - 1
            Dim bc As Engine.Dati.DatiPuntoTrail = at.PuntiTrail(t)
            ' Later checks override earlier ones: a timed point shows Lanterna, otherwise
            ' out-of-time beats double. For example, a punch that is both double and out of time
            ' gets the Errore icon.
            idx = LanterneIndex.Ok

            If bc.Doppia Then
                idx = LanterneIndex.Doppia
            End If

            If bc.FuoriTempo Then
                idx = LanterneIndex.Errore
            End If

            If aPunti(t).ATempo Then
                idx = LanterneIndex.Lanterna
            End If

            ' The first column is the 1-based point number padded to two digits, so t = 0 gives
            ' "01".
            it = ListPunti.Items.Add(String.Format("{0:D2}", t + 1), idx)
            it.SubItems.Add(aPunti(t).Nome)
            ' Timed points show dashes instead of a punch time and warning.
            If aPunti(t).ATempo Then
                it.SubItems.Add("-")
                it.SubItems.Add("-")
                it.SubItems.Add("-")
            Else
                it.SubItems.Add(bc.DateTime.ToLongTimeString)

                ' When both flags are set, a combined warning text is shown, followed by the
                ' original answer.
                If bc.Doppia AndAlso bc.FuoriTempo Then
                    it.SubItems.Add(LM.T("Doppia risposta / Fuori tempo"))
                    it.SubItems.Add(bc.RispostaOrig)
                ElseIf bc.Doppia Then
                    it.SubItems.Add(LM.T("Doppia risposta"))
                    it.SubItems.Add(bc.RispostaOrig)
                ElseIf bc.FuoriTempo Then
                    it.SubItems.Add(LM.T("Punzonatura fuori tempo gara"))
                    it.SubItems.Add(bc.RispostaOrig)
                Else
                    it.SubItems.Add("")
                    it.SubItems.Add("")
                End If

                If bc.Doppia OrElse bc.FuoriTempo Then
                    WarningADoppioCodice = True
                End If
            End If


        Next
    End Sub

    Private Sub FrmPunzonatureToePunch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CaricaListPunti(Atleta)
    End Sub

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs only after the user answers Yes and an athlete is loaded; it resets both flags and the
    ''' original answer on every punch, then redraws the list.
    ''' </summary>
    Private Sub cmdCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancella.Click
        Dim dres As Windows.Forms.DialogResult
        dres = MessageBox.Show("Cancellare tutti gli avvertimenti?", LM.T("Cancella"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If dres = Windows.Forms.DialogResult.Yes AndAlso Atleta IsNot Nothing Then
            For Each pt As Engine.Dati.DatiPuntoTrail In Atleta.PuntiTrail
                pt.Doppia = False
                pt.FuoriTempo = False
                pt.RispostaOrig = ""
            Next
            CaricaListPunti(Atleta)
        End If
    End Sub


End Class
