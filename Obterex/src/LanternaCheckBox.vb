''' <summary>
''' A check box made of two buttons: cmdOK shows while checked and cmdKO while unchecked. Caption
''' and TextColor write to both buttons so the text looks the same after a swap, but their getters
''' read only cmdOK. The Progressivo and Punti properties pass text to and from two labels and
''' return an empty string when a label is Nothing. Clicking the visible button flips the state and
''' raises CheckedChanged with the new value. Setting Checked in code changes which button is
''' visible but raises no event.
''' </summary>
Public Class LanternaCheckBox
    Public Event CheckedChanged(sender As LanternaCheckBox, checked As Boolean)

    Public Property Caption() As String
        Get
            If Not cmdOK Is Nothing Then Return cmdOK.Text
            Return ""
        End Get
        Set(ByVal value As String)
            If Not cmdOK Is Nothing Then cmdOK.Text = value
            If Not cmdKO Is Nothing Then cmdKO.Text = value
        End Set
    End Property
    Private _Checked As Boolean = False
    Public Property Checked() As Boolean
        Get
            Return _Checked
        End Get
        Set(ByVal value As Boolean)
            _Checked = value
            ' The Nothing checks let this setter run before the buttons exist, and _Checked still
            ' stores the value.
            If Not cmdOK Is Nothing Then cmdOK.Visible = value
            If Not cmdKO Is Nothing Then cmdKO.Visible = Not value
        End Set
    End Property

    Public Property Progressivo() As String
        Get
            If Not lblProgressivo Is Nothing Then Return lblProgressivo.Text
            Return ""
        End Get
        Set(ByVal value As String)
            If Not lblProgressivo Is Nothing Then lblProgressivo.Text = value
        End Set
    End Property
    Public Property Punti() As String
        Get
            If Not lblPunti Is Nothing Then Return lblPunti.Text
            Return ""
        End Get
        Set(ByVal value As String)
            If Not lblPunti Is Nothing Then lblPunti.Text = value
        End Set
    End Property


    Public Property TextColor() As Color
        Get
            If Not cmdOK Is Nothing Then Return cmdOK.ForeColor
            Return Color.Black
        End Get
        Set(ByVal value As Color)
            If Not cmdOK Is Nothing Then cmdOK.ForeColor = value
            If Not cmdKO Is Nothing Then cmdKO.ForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' cmdKO is the button shown while unchecked, so clicking it switches to checked and passes
    ''' True.
    ''' </summary>
    Private Sub cmdKO_Click(sender As Object, e As EventArgs) Handles cmdKO.Click
        cmdKO.Visible = False
        cmdOK.Visible = True
        _Checked = True
        RaiseEvent CheckedChanged(Me, True)
    End Sub

    ''' <summary>
    ''' This does the opposite of cmdKO_Click: it shows cmdKO, clears _Checked and passes False.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        cmdKO.Visible = True
        cmdOK.Visible = False
        _Checked = False
        RaiseEvent CheckedChanged(Me, False)
    End Sub
End Class
