Imports Ionic.Zip
Imports Obterex.Engine.Enums
Imports Obterex.Impex

''' <summary>
''' The race for the federation's delegate: one zip with the race file, saved first, and its
''' results in IOF 3.0 (the teams' for a relay).
''' </summary>
Public Class ExportFiso

    Public Shared Instance As New ExportFiso

    Private Sub New()
    End Sub

    Public Sub EsportaDelegato()
        Dim gara = MyEngine.Instance.Gara
        Dim dlg As New SaveFileDialog With {.Filter = LM.T("File per Delegato (*.zip)|*.zip")}
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            frmMain.Instance.SalvaFile()
            Dim risultati = IO.Path.Combine(Engine.Utils.Instance.GetTempPathGuid(), "risultati.xml")
            If gara.TipoGara = TypeGara.Staffetta Then
                ExportIof30.Instance.ExportResultsTeam(risultati, gara)
            Else
                ExportIof30.Instance.ExportResults(risultati, gara)
            End If
            Using z As New ZipFile
                z.AddFile(MyEngine.Instance.PercorsoFile, "")
                z.AddFile(risultati, "")
                z.Save(dlg.FileName)
            End Using
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

End Class
