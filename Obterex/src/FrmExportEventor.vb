''' <summary>
''' Dialog that edits two race settings on the shared race data from MyEngine.Instance: whether to
''' export the race number, and the number itself. Loading fills the controls from the race;
''' confirming writes them back, marks the main file as modified and closes with OK; the other
''' button closes with Cancel and writes nothing.
''' </summary>
Public Class FrmExportEventor


    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property


    Private Sub FrmExportEventor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        chkExportRaceNumber.Checked = Gara.IofExportRaceNumber
        udRaceNumber.Value = Gara.IofRaceNumber
    End Sub


    Private Sub cmdEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsporta.Click
        Gara.IofExportRaceNumber = chkExportRaceNumber.Checked
        Gara.IofRaceNumber = udRaceNumber.Value

        ' Notifies the main window that the race data changed, after both values have been stored.
        frmMain.Instance.ModificaFile()

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
