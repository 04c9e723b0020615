' Shows one tall button per athlete so the user can pick one; the chosen athlete is left in Atleta
' and the dialog closes with OK. The athletes come either from the race, filtered by a CalleRo
' number, or from a ready-made list. CreaTasto fills ListaAtleti and Buttons in step, so the same
' index links a button to its athlete.
Imports Obterex.Engine.Dati
Public Class FrmCardDoppia

    Public Atleta As DatiAtleta = Nothing
    Private ListaAtleti As New List(Of DatiAtleta)
    Private Buttons As New List(Of Button)

    Public Sub New(ByVal gara As DatiGara, ByVal callero As Integer)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.Text = String.Format("{0} - {1}", Me.Text, callero)
        ' Buttons start below the message label. Each one adds a 10-pixel gap plus its 60-pixel
        ' height, so if the label ends at 40 the button tops are 50, 120 and 190.
        Dim y As Integer = lblMessage.Top + lblMessage.Height
        ListaAtleti.Clear()
        Buttons.Clear()

        For Each at As DatiAtleta In gara.Atleti.Values
            If at.CalleRo <> callero Then Continue For
            y += 10

            CreaTasto(at, y)

            y += 60
        Next
    End Sub


    Public Sub New(ByVal gara As DatiGara, ByVal list As List(Of DatiAtleta))

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.Text = LM.T("Seleziona Atleta")
        Dim y As Integer = lblMessage.Top + lblMessage.Height
        ListaAtleti.Clear()
        Buttons.Clear()

        For Each at As DatiAtleta In list
            y += 10
            CreaTasto(at, y)
            y += 60
        Next
    End Sub

    Private Sub CreaTasto(ByVal at As DatiAtleta, ByVal y As Integer)
        Dim tasto As New Button
        tasto.Text = String.Format("{0} {1} - {2} - {3}-{4} - {5}", at.Cognome, at.Nome, at.Categoria, at.CodiceSocieta, at.Societa, at.Nazione)
        tasto.Left = cmdAnnulla.Left
        tasto.Width = cmdAnnulla.Width
        tasto.Height = 60
        tasto.Top = y

        AddHandler tasto.Click, AddressOf cmdAtleta_Click

        ListaAtleti.Add(at)
        Buttons.Add(tasto)

        Me.Controls.Add(tasto)
        ' The form grows by 70 pixels per button, matching the gap and height used for the
        ' stacking.
        Me.Height = Me.Height + tasto.Height + 10
    End Sub

    Private Sub cmdAtleta_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tasto As Button = TryCast(sender, Button)
        If tasto Is Nothing Then Exit Sub
        ' IndexOf finds the right athlete only because CreaTasto adds each button and its athlete
        ' at the same position.
        Dim id As Integer = Buttons.IndexOf(tasto)
        Atleta = ListaAtleti(id)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub FrmCardDoppia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
