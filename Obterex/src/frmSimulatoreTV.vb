''' <summary>
''' Sends athletes of the open race, one at a time, through UpdateDispatcher. On load the form
''' copies the race's athletes into a list, or shows a message and closes if no race is open. A
''' Timer is created once and reused, and each start stops it first. Its interval is NumericUpDown1
''' in seconds, so 2.5 gives 2500 ms. Each tick, or Button3, sends a FinishLine update. Button4
''' sends a RadioPoint update with the argument 59. All sends share Index, which wraps to zero past
''' the end. Closing the form stops and disposes the timer.
''' </summary>
Public Class frmSimulatoreTV


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        StartTimer()
    End Sub

    Private Sub StartTimer()

        StopTimer()

        If Timer Is Nothing Then
            Timer = New Timer
            AddHandler Timer.Tick, AddressOf Tick
        End If

        Timer.Interval = CInt(NumericUpDown1.Value * 1000)

        Timer.Enabled = True
    End Sub

    Private Sub StopTimer()
        If Timer IsNot Nothing Then
            Timer.Enabled = False
        End If
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        If Atleti.Count = 0 Then Return
        If Index >= Atleti.Count Then
            Index = 0
        End If

        Dim A = Atleti(Index)

        UpdateDispatcher.Instance.SendUpdate(UpdateDispacherType.FinishLine, A)

        Index += 1
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        StopTimer()
    End Sub

    Private Timer As Timer
    Private Atleti As List(Of Engine.Dati.DatiAtleta)
    Private Index As Integer
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Tick(Nothing, Nothing)
    End Sub

    Private Sub frmSimulatoreTV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If MyEngine.Instance.Gara Is Nothing Then
            MessageBox.Show("Aprire gara")
            Me.Close()
            Return
        End If

        Me.Atleti = New List(Of Engine.Dati.DatiAtleta)
        Atleti.AddRange(MyEngine.Instance.Gara.Atleti.Values)
    End Sub

    Private Sub frmSimulatoreTV_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        StopTimer()
        If Timer IsNot Nothing Then
            Timer.Dispose()
            Timer = Nothing
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If Atleti.Count = 0 Then Return
        If Index >= Atleti.Count Then
            Index = 0
        End If

        Dim A = Atleti(Index)

        UpdateDispatcher.Instance.SendUpdate(UpdateDispacherType.RadioPoint, A, 59)

        Index += 1
    End Sub
End Class
