' Dialog that changes an athlete's course. The constructor fills the read-only athlete fields.
' Load translates the form, offers a suggested course, and lists the category's courses. Either
' confirm button builds a DatiModifica with the old and new course, writes the new course to the
' athlete, and closes. The caller then reads Modifica.
Imports System.Windows.Forms
Imports Obterex.Engine.Dati

Public Class FrmModificaPercorso

    ''' <summary>
    ''' Stays Nothing unless ModificaPercorso ran, so Nothing after closing means the user
    ''' cancelled.
    ''' </summary>
    Public Modifica As DatiModifica = Nothing
    Private Gara As DatiGara
    Private Atleta As DatiAtleta
    Private Progressivo As Integer
    Private Tempi As DatiSITempi

    Sub New(ByVal datiAtleta As DatiAtleta, datigara As DatiGara, datiTempi As DatiSITempi, prog As Integer)
        InitializeComponent()
        Gara = datigara
        Progressivo = prog
        Me.Atleta = datiAtleta
        Me.Tempi = datiTempi
        Carica()
    End Sub

    Private Sub Carica()
        TxtNome.Text = Atleta.NomeCompleto
        txtPettorale.Text = Atleta.Pettorale.ToString
        txtCardAttuale.Text = Atleta.CalleRo.ToString
        TxtSocieta.Text = Atleta.Societa
        txtCategoria.Text = Atleta.Categoria
        Me.Atleta = Atleta
    End Sub

    ''' <summary>
    ''' The suggestion button is enabled only when a suggestion is found. Otherwise its state is
    ''' left as it was.
    ''' </summary>
    Private Sub CaricaPropabile()
        Dim percorso = CaricaPropabileEx()
        If Not percorso Is Nothing Then
            txtPercorsoSuggerito.Text = percorso.Nome
            cmdModificaProbabile.Enabled = True
        End If
    End Sub

    Private Sub CaricaPercorsi()
        Dim cat As DatiCategoria = Gara.GetCategoria(Atleta.Categoria)
        If Not cat Is Nothing Then
            For Each lv As String In cat.Percorsi
                cmbPercorso.Items.Add(lv)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Walks the category's courses in list order and returns the first one that
    ''' Gara.PercorsoValido accepts for this athlete's timing data. For example, with courses A, B
    ''' and C where only B passes, B is returned. It returns Nothing for an unknown category or when
    ''' no course passes.
    ''' </summary>
    Private Function CaricaPropabileEx() As DatiPercorso
        Dim cat As DatiCategoria = Gara.GetCategoria(Atleta.Categoria)
        If cat Is Nothing Then
            Return Nothing
        Else
            For Each strperc As String In cat.Percorsi
                Dim perc As DatiPercorso = Gara.GetPercorso(strperc)
                If Gara.PercorsoValido(perc, Me.Tempi) Then
                    Return perc
                End If
            Next
            Return Nothing
        End If
    End Function

    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        Dim perc As DatiPercorso
        ' Empty text is rejected before any lookup.
        If String.IsNullOrEmpty(cmbPercorso.Text) Then
            MessageBox.Show(LM.T("Inserire un percorso."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The combo text must name a course in the race, whether it was picked or typed.
            perc = Gara.GetPercorso(cmbPercorso.Text)
            If perc Is Nothing Then
                MessageBox.Show(LM.T("Percorso non trovato nella gara."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ModificaPercorso(cmbPercorso.Text)
            End If
        End If
    End Sub

    Private Sub ModificaPercorso(percorso As String)
        Modifica = New DatiModifica
        Modifica.Prog = Progressivo
        Modifica.Id = Atleta.MyId
        Modifica.Tipo = Obterex.Engine.Enums.TypeModifica.Percorso
        ' This is read before the assignment two lines down. Reversing the two would make OldValue
        ' equal NewValue.
        Modifica.OldValue = Atleta.Percorso
        Modifica.NewValue = percorso
        Atleta.Percorso = percorso
        Me.Close()
    End Sub

    Private Sub FrmModificaPercorso_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        CaricaPropabile()
        CaricaPercorsi()
    End Sub

    Private Sub cmdModificaProbabile_Click(sender As Object, e As EventArgs) Handles cmdModificaProbabile.Click
        ' The extra lookup is skipped here because the suggested name came from Gara.GetPercorso.
        ModificaPercorso(txtPercorsoSuggerito.Text)
    End Sub
End Class
