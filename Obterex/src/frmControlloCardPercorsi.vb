' Checks each athlete's punch card against the number of controls on their course and lists the
' problems in a grid. The check button calls ControlloCompatibilitaPercorso, which rebuilds five
' buckets from the current race, then shows a success message or calls UpdateGriglia to add one
' row per bucket or per course. Each grid row keeps its athlete list in column 0. A double click
' copies that list into AtletiFiltrati and raises UpdateChanged so a listener can read it.
Imports Obterex.Engine

Public Class frmControlloCardPercorsi

    Public Event UpdateChanged()

    ''' <summary>
    ''' Public so that UpdateChanged handlers can read it; a double click replaces it with the list
    ''' stored in the clicked row.
    ''' </summary>
    Public AtletiFiltrati As List(Of Dati.DatiAtleta) = New List(Of Dati.DatiAtleta)()
    Private SenzaPercorso As List(Of Dati.DatiAtleta) = New List(Of Dati.DatiAtleta)()
    Private SenzaCalleRo As List(Of Dati.DatiAtleta) = New List(Of Dati.DatiAtleta)()
    Private NonConosciuta As List(Of Dati.DatiAtleta) = New List(Of Dati.DatiAtleta)()
    ''' <summary>
    ''' Keyed by course name, with one list of athletes per course; Avvertimenti has the same shape.
    ''' </summary>
    Private Errori As Dictionary(Of String, List(Of Dati.DatiAtleta)) = New Dictionary(Of String, List(Of Dati.DatiAtleta))()
    Private Avvertimenti As Dictionary(Of String, List(Of Dati.DatiAtleta)) = New Dictionary(Of String, List(Of Dati.DatiAtleta))()

    Private ReadOnly Property Gara As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub ControlloCompatibilitaPercorso()

        ' Example with a card that allows 30 punches and a margin of 5: a course of 31 or more
        ' controls is an error, 26 to 30 is a warning, and 25 or fewer passes.
        Dim avvertimento As Integer = CInt(udMargine.Value)

        ' All buckets are emptied first so that repeated checks do not add up.
        SenzaPercorso.Clear()
        SenzaCalleRo.Clear()
        NonConosciuta.Clear()
        Errori.Clear()
        Avvertimenti.Clear()

        For Each a As Dati.DatiAtleta In Gara.Atleti.Values

            Dim p As Dati.DatiPercorso = Gara.GetPercorso(a)

            ' The missing-course test comes before the vacancy test, so vacant athletes without a
            ' course still land in SenzaPercorso.
            If p Is Nothing Then
                SenzaPercorso.Add(a)
            ElseIf a.Vacante Then
                ' ignora vacanti
                Continue For
            Else

                If a.CalleRo = 0 Then
                    SenzaCalleRo.Add(a)
                Else
                    Dim maxpun As Integer = Engine.Utils.Instance.GetMaxPunches(a.CalleRo)

                    ' A capacity of zero or less is treated as an unknown card type rather than as
                    ' incompatible.
                    If maxpun <= 0 Then
                        NonConosciuta.Add(a)
                    ElseIf p.NumeroPunti > maxpun Then
                        ' NON COMPATIBILE 
                        Dim l As List(Of Dati.DatiAtleta) = Nothing

                        ' The list for a course is created the first time one of its athletes
                        ' fails the check.
                        If Not Errori.TryGetValue(p.Nome, l) Then
                            l = New List(Of Dati.DatiAtleta)()
                            Errori(p.Nome) = l
                        End If

                        l.Add(a)

                    ElseIf p.NumeroPunti > maxpun - avvertimento Then
                        ' COMPATIBILE MA MARGINE BASSO
                        Dim l As List(Of Dati.DatiAtleta) = Nothing

                        If Not Avvertimenti.TryGetValue(p.Nome, l) Then
                            l = New List(Of Dati.DatiAtleta)()
                            Avvertimenti(p.Nome) = l
                        End If

                        l.Add(a)
                    End If
                End If
            End If
        Next

        ' When every bucket is empty, the grid is cleared here so that rows from an earlier check
        ' do not stay visible next to the OK message.
        If SenzaPercorso.Count <= 0 AndAlso SenzaCalleRo.Count <= 0 AndAlso Errori.Count <= 0 AndAlso Avvertimenti.Count <= 0 AndAlso NonConosciuta.Count <= 0 Then
            Griglia.Rows.Clear()
            MsgBox(LM.T("Controllo Percorsi OK"), MsgBoxStyle.Information, LM.T("Controllo"))
        Else
            UpdateGriglia()
        End If
    End Sub

    Private Sub UpdateGriglia()
        ' Rows are built in a fixed order: no course, no card, unknown card, then errors per
        ' course, then warnings per course.
        Griglia.Rows.Clear()

        Dim i As Integer

        If SenzaPercorso.Count > 0 Then

            i = Griglia.Rows.Add()

            ' Column 0 holds the list object itself, not text, so the double-click handler can
            ' read it back.
            Griglia(0, i).Value = SenzaPercorso
            Griglia(1, i).Value = Helpers.Instance.GetIcon(TipoErrore.Warning)
            Griglia(2, i).Value = LM.T("Ci sono '{0}' atleta/i senza percorso.", SenzaPercorso.Count)
        End If

        If SenzaCalleRo.Count > 0 Then

            i = Griglia.Rows.Add()
            Griglia(0, i).Value = SenzaCalleRo
            Griglia(1, i).Value = Helpers.Instance.GetIcon(TipoErrore.Warning)
            Griglia(2, i).Value = LM.T("Ci sono '{0}' atleta/i senza callero.", SenzaCalleRo.Count)
        End If

        If NonConosciuta.Count > 0 Then

            i = Griglia.Rows.Add()
            Griglia(0, i).Value = NonConosciuta
            Griglia(1, i).Value = Helpers.Instance.GetIcon(TipoErrore.Warning)
            Griglia(2, i).Value = LM.T("Ci sono '{0}' atleta/i con callero sconosciuta.", NonConosciuta.Count)
        End If

        For Each k As String In Errori.Keys

            i = Griglia.Rows.Add()
            Griglia(0, i).Value = Errori(k)
            Griglia(1, i).Value = Helpers.Instance.GetIcon(TipoErrore.Errore)
            Griglia(2, i).Value = LM.T("Percorso '{0}': Ci sono '{1}' atleta/i con callero non compatibile con il percorso.", k, Errori(k).Count)
        Next

        For Each k As String In Avvertimenti.Keys

            i = Griglia.Rows.Add()
            Griglia(0, i).Value = Avvertimenti(k)
            Griglia(1, i).Value = Helpers.Instance.GetIcon(TipoErrore.Warning)
            Griglia(2, i).Value = LM.T("Percorso '{0}': Ci sono '{1}' atleta/i con callero con margine punzonature non sufficente.", k, Avvertimenti(k).Count)
        Next
    End Sub

    ''' <summary>
    ''' The event carries no data; handlers take the selection from AtletiFiltrati.
    ''' </summary>
    Private Sub RaisedEvent()

        RaiseEvent UpdateChanged()
    End Sub

    Private Sub cmdControlla_Click(sender As Object, e As EventArgs) Handles cmdControlla.Click
        ControlloCompatibilitaPercorso()
    End Sub

    Private Sub Griglia_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseDoubleClick
        Try
            ' A double click on the header row gives a RowIndex of -1, which throws here; the
            ' handler then exits without raising the event.
            AtletiFiltrati = Griglia(0, e.RowIndex).Value
        Catch ex As Exception
            Exit Sub
        End Try
        RaisedEvent()
    End Sub

    Private Sub frmControlloCardPercorsi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
