Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6
Friend Class FrmSpeciali
    Inherits System.Windows.Forms.Form
    Private Sub CmbPunto_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbPunto.TextChanged

    End Sub


    Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click

        Close()


    End Sub

    Private Sub CmdCancella_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancella.Click
        Dim Index As Short = CmdCancella.GetIndex(eventSender)
        Select Case Index
            Case 0
                ImgSpeciale(0).Image = Nothing
                CmbPunto(0).Text = ""
                TxtDistanza(0).Text = ""

                IntSimboli(1) = 0
            Case 1
                ImgSpeciale(1).Image = Nothing
                CmbPunto(1).Text = ""
                TxtDistanza(1).Text = ""

                IntSimboli(2) = 0
            Case 2
                ImgSpeciale(2).Image = Nothing
                CmbPunto(2).Text = ""
                TxtDistanza(2).Text = ""

                IntSimboli(3) = 0
            Case 3
                ImgSpeciale(3).Image = Nothing
                CmbPunto(3).Text = ""
                TxtDistanza(3).Text = ""

                IntSimboli(4) = 0
            Case 4
                ImgSpeciale(4).Image = Nothing
                CmbPunto(4).Text = ""
                TxtDistanza(4).Text = ""

                IntSimboli(5) = 0

        End Select


    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click

    End Sub
    Public IntSimbolo As Short
    Dim IntIndex As Short
    Dim IntSimboli(5) As Short

    Private Sub FrmSpeciali_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

    End Sub

    Private Sub ImgSpeciale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgSpeciale.Click
        Dim Index As Short = ImgSpeciale.GetIndex(eventSender)

        IntSimbolo = 0
        IntIndex = Index

        ShowForm(FrmElencoSpeciali, FormShowConstants.Modal, Me)


    End Sub

    Private Sub LblNessun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblNessun.Click
        Dim Index As Short = LblNessun.GetIndex(eventSender)

        IntSimbolo = 0
        IntIndex = Index

        ShowForm(FrmElencoSpeciali, FormShowConstants.Modal, Me)

    End Sub

    Public Sub VisualizzaSimbolo()


    End Sub

    Private Sub TxtDistanza_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDistanza.TextChanged
        Dim Index As Short = TxtDistanza.GetIndex(eventSender)

        On Error GoTo SIMBOLO
        Dim I As Short
        I = TxtDistanza(Index).Text
        Exit Sub

SIMBOLO:
        TxtDistanza(Index).Text = ""

    End Sub
End Class
