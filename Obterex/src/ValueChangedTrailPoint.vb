''' <summary>
''' Grid controller for the trail points form. An edit in column 2 renames entries through
''' AdjustNames, and an edit in column 9 does so only if ImpostaNomeVariante accepts the row.
''' </summary>
Public Class ValueChangedTrailPoint
    Inherits SourceGrid.Cells.Controllers.ControllerBase

    Private Form As FrmPuntiTrail

    Friend Sub New(frm As FrmPuntiTrail)
        Me.Form = frm
    End Sub

    Friend ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property


    Public Overrides Sub OnValueChanged(sender As SourceGrid.CellContext, e As EventArgs)
        MyBase.OnValueChanged(sender, e)

        ' Any exception from these form calls is caught and dropped, so the cell edit itself is
        ' kept.
        Try

            Select Case sender.Position.Column

                Case 2
                    Form.AdjustNames()

                Case 9
                    If Form.ImpostaNomeVariante(sender.Position.Row - 1) Then
                        Form.AdjustNames()
                    End If

            End Select

        Catch ex As Exception

        End Try


    End Sub

End Class
