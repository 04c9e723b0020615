' Edits a category's hour-and-minute time for the current race. On load, the combo box is filled
' with the race's category objects. Selecting a category copies its current TempoLancio into the
' two fields. Confirming builds a new time and passes it with the category to
' frmMain.Instance.CreaGriglieScore.
Option Strict Off
Option Explicit On
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Friend Class FrmModificaTempo
    Inherits System.Windows.Forms.Form
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub CmbCategoria_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbCategoria.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, so this guard skips the cast on empty
        ' selection.
        If CmbCategoria.SelectedIndex < 0 Then Exit Sub
        Dim Cat As DatiCategoria
        Cat = CmbCategoria.SelectedItem
        ' Only hours and minutes are shown, so days and seconds are not shown: 1.02:30:15 displays
        ' as 2 and 30.
        txtOra.Text = Cat.TempoLancio.Hours
        txtMin.Text = Cat.TempoLancio.Minutes
    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        ' ModificaFile runs on every exit, whether or not a change was applied.
        frmMain.Instance.ModificaFile()
        Me.Close()
    End Sub
    Private Sub CmdModifica_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdModifica.Click

        ' Any runtime error below, such as a failed conversion of the entered values, jumps to the
        ' warning at L0.
        On Error GoTo L0
        Dim Temp As TimeSpan
        Dim Cat As DatiCategoria
        If CmbCategoria.Text <> "" Then
            Cat = CmbCategoria.SelectedItem
            ' Seconds are fixed at zero, so 9 and 30 become 09:30:00.
            Temp = New TimeSpan(txtOra.Value, txtMin.Value, 0)
            frmMain.Instance.CreaGriglieScore(Cat, Temp)
            MsgBox(LM.T("Categoria {0} modificata.", Trim(CmbCategoria.Text)), MsgBoxStyle.Information, LM.T("Modifica"))
        End If
        ' Keeps the success path from falling into the error message.
        Exit Sub
L0:
        MsgBox(LM.T("Controllare i dati inseriti."), MsgBoxStyle.Exclamation, LM.T("Errore"))
    End Sub

    Private Sub FrmModificaTempo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me, ToolTip1)

        ' The items are the category objects themselves, which lets SelectedItem be assigned
        ' straight back to a DatiCategoria.
        For Each Cat As DatiCategoria In Gara.Categorie.Values
            Me.CmbCategoria.Items.Add(Cat)
        Next

    End Sub

End Class
