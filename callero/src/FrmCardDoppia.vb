' Shows one button for each athlete whose CalleRo matches the given number, growing the form for
' each, and lets the user pick one, leaving the choice in Atleta. List and Buttons are filled in
' the same order, so a button's index in Buttons finds its athlete in List.
Imports System.Collections.Generic
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class FrmCardDoppia
    Public Atleta As DatiAtleta = Nothing
    Private List As New List(Of DatiAtleta)
    Private Buttons As New List(Of Button)

    Public Sub New(ByVal gara As DatiGara, ByVal callero As Integer)
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = String.Format("{0} - {1}", Me.Text, callero)

        ' Pulisco tutti i tasti
        Dim dy As Integer = Me.lblMessage.Top + Me.lblMessage.Height

        List.Clear()
        Buttons.Clear()

        ' Each button takes 70 pixels of height, a 10-pixel gap then its 60-pixel height, matching
        ' the form's growth in CreaTasto.
        For Each at As DatiAtleta In gara.Atleti.Values
            If at.CalleRo = callero Then
                dy += 10
                CreaTasto(at, dy)
                dy += 60
            End If
        Next
    End Sub

    Private Sub CreaTasto(ByVal at As DatiAtleta, ByVal y As Integer)
        Dim cmdAtleta As New Button
        cmdAtleta.Text = String.Format("{0} {1} - {2} - {3}-{4} - {5}", at.Cognome, at.Nome, at.Categoria, at.CodiceSocieta, at.Societa, at.Nazione)
        cmdAtleta.Left = cmdAnnulla.Left
        cmdAtleta.Width = cmdAnnulla.Width
        cmdAtleta.Height = 60
        cmdAtleta.Top = y
        AddHandler cmdAtleta.Click, AddressOf cmdAtleta_Click
        List.Add(at)
        Buttons.Add(cmdAtleta)
        Me.Controls.Add(cmdAtleta)
        Me.Height += (cmdAtleta.Height + 10)
    End Sub

    Private Sub cmdAtleta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer = Buttons.IndexOf(DirectCast(sender, Button))

        ' Setting DialogResult closes the form when shown modally; Atleta stays Nothing if the
        ' user cancels instead.
        Atleta = List(i)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmCardDoppia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
    End Sub
End Class
