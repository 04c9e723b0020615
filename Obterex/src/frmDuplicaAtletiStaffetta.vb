' Duplicates relay athletes so that each leg of a relay gets its own entry. The dialog is opened
' with Staffetta set, and cmdDuplica_Click runs Duplica on that relay or on every relay in the
' current competition. For leg numbers 2 up to the chosen count, Duplica asks DuplicaAtleta for
' copies of the existing members. Each copy is added to the competition and its id is appended to
' the relay, until the category's runner count is reached.
Imports Obterex.Engine.Dati

Imports Obterex.Engine

Public Class frmDuplicaAtletiStaffetta
    Public Staffetta As DatiStaffetta

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles cmdAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmDuplicaAtletiStaffetta_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub Duplica(staffetta As DatiStaffetta)
        If staffetta Is Nothing Then Exit Sub

        Dim cat = staffetta.GetCategoria
        If cat Is Nothing Then Exit Sub

        ' Snapshot the current members so that the clones appended to staffetta.Atleti below are
        ' never duplicated again themselves.
        Dim bstaff = New List(Of DatiAtleta)
        For Each at As DatiAtleta In staffetta.GetAtleti
            bstaff.Add(at)
        Next

        If bstaff.Count > 0 Then

            Dim p = bstaff.Count

            For i As Integer = 2 To CInt(udNumeroFrazioni.Value)
                For Each a As DatiAtleta In bstaff
                    ' Ends the whole duplication once the relay holds cat.Frazionisti members. For
                    ' example, with 2 athletes, 4 runners and 3 legs, leg 2 adds two copies (p=4)
                    ' and leg 3 exits at once.
                    If p >= cat.Frazionisti Then Exit Sub

                    Dim at As DatiAtleta = DuplicaAtleta(a, i)
                    staffetta.Atleti.Add(at.MyId)

                    p += 1

                Next
            Next
        End If
    End Sub

    Private Function DuplicaAtleta(source As DatiAtleta, frazione As Integer) As DatiAtleta
        Dim at As New DatiAtleta

        ' The copy gets a manually set fee of zero, and " #leg" is appended to its first name to
        ' tell it apart from the source athlete.
        at.QuotaManuale = True
        at.Quota = 0

        at.Cognome = source.Cognome
        at.Nome = String.Format("{0} #{1}", source.Nome, frazione)
        at.Societa = source.Societa
        at.CodiceSocieta = source.CodiceSocieta
        at.NazioneSocieta = source.NazioneSocieta
        at.Nazione = source.Nazione
        at.Categoria = source.Categoria
        at.Data = source.Data
        at.Agonista = source.Agonista
        at.Sesso = source.Sesso
        at.Tessera = source.Tessera

        Gara.AddAtleta(at)
        Return at
    End Function

    Private Sub cmdDuplica_Click(sender As System.Object, e As System.EventArgs) Handles cmdDuplica.Click
        If optStaffettaSelezionata.Checked Then
            Duplica(Staffetta)
        Else
            For Each staff In Gara.Staffette.Values
                Duplica(staff)
            Next
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
