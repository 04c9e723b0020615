' Builds a dialog with one button for each athlete of the given nation whose name matches,
' ignoring case, and stacks the buttons below the message. Clicking a button stores that athlete
' in Atleta and closes the form with OK.
Imports Obterex.Engine

Public Class FrmIscrizioneDoppia

    Public Atleta As Dati.ElencoAtleta = Nothing
    ''' <summary>
    ''' Kept index-aligned with Buttons, so a button's position gives its athlete.
    ''' </summary>
    Private List As New List(Of Dati.ElencoAtleta)
    Private Buttons As New List(Of Button)

    Public Sub New(ByVal nome As String, ByVal nazione As String)
        InitializeComponent()

        Dim top As Integer = lblMessage.Top + lblMessage.Height

        List.Clear()
        Buttons.Clear()

        For Each a As Dati.ElencoAtleta In Managers.Elenchi.Instance.GetAtleti(nazione).Values
            If String.Compare(a.GetNome, nome, True) = 0 Then
                ' Each button is 60 high with a 10 gap before it, so the next one starts 70 lower.
                top += 10

                CreaTasto(a, nazione, top)

                top += 60
            End If
        Next

    End Sub

    Private Sub CreaTasto(ByVal at As Dati.ElencoAtleta, ByVal nazione As String, ByVal y As Integer)
        Dim b As New Button

        b.Text = String.Format("{0} - {1} {2} - {3}-{4} - {5} - {6}", at.Tessera, at.Cognome, at.Nome, at.CodiceSocieta, Managers.Elenchi.Instance.GetNomeSocieta(at.CodiceSocieta, nazione), at.Data.ToShortDateString, at.Nazione)

        b.Left = cmdAnnulla.Left
        b.Width = cmdAnnulla.Width
        b.Height = 60
        b.Top = y

        AddHandler b.Click, AddressOf cmdAtleta_Click

        List.Add(at)
        Buttons.Add(b)

        Me.Controls.Add(b)
        ' Grows the form by 70 for each button so the stacked buttons stay visible.
        Me.Height += b.Height + 10

    End Sub

    Private Sub cmdAtleta_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim index As Integer = Buttons.IndexOf(sender)

        Me.Atleta = List(index)

        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmIscrizioneDoppia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
