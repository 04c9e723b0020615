''' <summary>
''' Pairs a name with a total. OrdinaStatNazioni sorts these by Tot from highest to lowest, puts
''' Nothing entries first, and treats equal totals as ties.
''' </summary>
Public Class StatNazioni
    Public Name As String
    Public Tot As Integer

    Public Sub New()

    End Sub
End Class

Public Class OrdinaStatNazioni
    Implements IComparer(Of StatNazioni)

    Public Function Compare(x As StatNazioni, y As StatNazioni) As Integer Implements IComparer(Of StatNazioni).Compare
        If x Is Nothing Then
            If y Is Nothing Then
                Return 0
            End If
            Return -1
        End If
        If y Is Nothing Then
            Return 1
        End If
        If x Is y Then
            Return 0
        End If
        ' Returning 0 for equal totals leaves their relative order to the sort algorithm, so names
        ' are not ordered alphabetically.
        If x.Tot = y.Tot Then
            Return 0
        End If
        If x.Tot > y.Tot Then
            Return -1
        End If
        Return 1
    End Function

End Class
