Imports System.Xml

''' <summary>
''' Help → Attivazione: name and key are checked by the licence library. A key on the black list
''' ends the program; after 3 to 5 keys not recognised the window closes. A recognised key is
''' saved in the activation file and the licence is read again.
''' </summary>
Friend Class FrmAttivazione
    Dim bytTentativi, bytMaxTentativi As Byte

    Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Me.Close()
    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        Dim demo As Boolean
        If Trim(TxtNome.Text) = "" Then
            MsgBox(LM.T("Inserire un nome."), MsgBoxStyle.Information, LM.T("Attivazione"))
        ElseIf Trim(TxtChiave.Text) = "" Then
            MsgBox(LM.T("Inserire una chiave."), MsgBoxStyle.Information, LM.T("Attivazione"))
        Else
            ' End stops the whole application at once, with no message and nothing saved.
            If Engine.Helpers.BlackList.Instance.IsBlackList(TxtChiave.Text) Then End
            If GetTipoVersione(TxtNome.Text, TxtChiave.Text, demo) = Engine.Enums.TypeVersione.Free Then
                MsgBox(LM.T("Chiave non riconosciuta."), MsgBoxStyle.Exclamation, LM.T("Attivazione"))
                bytTentativi = bytTentativi + 1
                If bytTentativi > bytMaxTentativi Then Me.Close()
            Else
                SalvaChiave()
                CaricaChiave()
                Me.Close()
            End If
        End If
    End Sub

    Private Sub FrmAttivazione_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        bytTentativi = 0
        Randomize()
        ' Rnd is in [0,1), so the limit is 3 to 5; with 4, the fifth wrong key closes the dialog.
        bytMaxTentativi = Int((3 * Rnd()) + 3)
    End Sub

    Private Sub SalvaChiave()
        Dim doc As New XmlDocument()
        ' Escaping stops characters such as < or & in the name or key from breaking the XML.
        Dim strBase As String = "<act><name>" & System.Security.SecurityElement.Escape(Trim(TxtNome.Text)) & "</name>" &
            "<key>" & System.Security.SecurityElement.Escape(Trim(TxtChiave.Text)) & "</key></act>"
        Try
            doc.LoadXml(strBase)
            doc.Save(MyEngine.Instance.FileAttivazione)
        Catch ex As Exception
            MessageBox.Show(LM.T("Errore salvataggio file: ") & ex.Message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        MsgBox(LM.T("Chiave valida."), MsgBoxStyle.Information, LM.T("Attivazione"))
    End Sub

End Class
