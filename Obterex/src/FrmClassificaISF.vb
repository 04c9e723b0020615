' Builds an ISF team ranking from two races, a relay and an individual one, and exports it to PDF
' or Excel. Each slot uses either the race currently loaded in the engine or a race read from an
' .og4 file chosen by the user. Both export handlers rebuild the ranking from the current form
' state, so the chosen files are opened again on every export.
Imports Evnovo.Windows
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Helpers
Imports MdlFunzioni
Imports Obterex.Prints

Public Class FrmClassificaISF

    ''' <summary>
    ''' Read from the engine singleton on each access, so it follows whichever race is loaded at
    ''' export time.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmClassificaISF_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    ''' <summary>
    ''' At most one slot can use the loaded race: checking this box clears the other, whose handler
    ''' then re-enables its browse button.
    ''' </summary>
    Private Sub chkApertaStaffetta_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGara1.CheckedChanged
        If chkGara1.Checked Then
            chkGara2.Checked = False
            cmdGara1.Enabled = False
        Else
            cmdGara1.Enabled = True
        End If
    End Sub

    Private Sub chkApertaIndividuale_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkGara2.CheckedChanged
        If chkGara2.Checked Then
            chkGara1.Checked = False
            cmdGara2.Enabled = False
        Else
            cmdGara2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the path is stored here; the file is read when an export runs.
    ''' </summary>
    Private Sub cmdStaffetta_Click(sender As System.Object, e As System.EventArgs) Handles cmdGara1.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Gara Obterex (*.og4)|*.og4"

        If dlg.ShowDialog() = DialogResult.OK Then
            txtFileGara1.Text = dlg.FileName
        End If
    End Sub

    Private Sub cmdIndividuale_Click(sender As System.Object, e As System.EventArgs) Handles cmdGara2.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Gara Obterex (*.og4)|*.og4"

        If dlg.ShowDialog() = DialogResult.OK Then
            txtFileGara2.Text = dlg.FileName
        End If
    End Sub

    Private Sub cmdEsportaPDF_Click(sender As System.Object, e As System.EventArgs) Handles cmdEsportaPDF.Click
        StampePdf.Instance.StampaClassificaISF(GetEngine(), GetTipo(), optStampaCompleta.Checked)
    End Sub

    Private Function GetEngine() As TeamISF

        ' With the box unchecked and no path chosen, ApriGara returns Nothing, and that Nothing is
        ' passed to TeamISF.
        Dim Staffetta As DatiGara = If(chkGara1.Checked, Gara, ApriGara(txtFileGara1.Text))

        Dim Individuale As DatiGara = If(chkGara2.Checked, Gara, ApriGara(txtFileGara2.Text))

        Return New TeamISF(Staffetta, Individuale)
    End Function

    Private Function GetTipo() As Engine.Enums.ClassificaISF

        ' Scuole takes precedence over Selezioni, and Aggregata is the fallback when neither
        ' option is checked.
        If optScuole.Checked Then
            Return Engine.Enums.ClassificaISF.Scuole
        ElseIf optSelezioni.Checked Then
            Return Engine.Enums.ClassificaISF.Selezioni
        Else
            Return Engine.Enums.ClassificaISF.Aggregata
        End If

    End Function

    Private Function ApriGara(ByVal file As String) As DatiGara

        If String.IsNullOrEmpty(file) Then Return Nothing

        ' Each file gets its own project object, separate from the engine's loaded race, and only
        ' its race is kept.
        Dim Progetto As New DatiProgetto
        Progetto.Apri(file)
        Return Progetto.Gara
    End Function

    Private Sub cmdEsportaExcel_Click(sender As System.Object, e As System.EventArgs) Handles cmdEsportaExcel.Click
        Dim Msg As Boolean
        Try
            Dim sfd As New SaveFileDialog
            sfd.FileName = "ClassificaISF.xls"
            sfd.Filter = LM.T("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
            sfd.OverwritePrompt = True

            ' Returning on cancel means no race file is opened.
            If sfd.ShowDialog() <> DialogResult.OK Then Return

            ExpXls.Instance.ExpXlsClassificaISF(sfd.FileName, GetEngine(), GetTipo(), optStampaCompleta.Checked)
            Msg = True

            If Msg Then
                ' The message is reached only if the export returned without throwing.
                MsgBox(LM.T("File '{0}' creato.", System.IO.Path.GetFileName(sfd.FileName)), MsgBoxStyle.Information, "Obterex")

                If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sfd.FileName)
            End If

        Catch Ex As Exception
            ' Errors from opening the race files also end up here, because GetEngine runs inside
            ' the Try.
            If FrmWait.Visible Then FrmWait.Close()
            MsgBoxEx.ShowException(Ex.Message, LM.T("Errore creazione file."), Ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

End Class
