' Collects a name and key, ends the application for blacklisted keys, and passes the rest to
' objBco.DF with the activation file path. A zero result resets the limits and counts a failed
' attempt, closing the form after a random number of failures. Any other result goes to SetLimit,
' and the name and key are saved as XML to the activation file.
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports System.Xml
Friend Class FrmAttivazione
    ''' <summary>
    ''' Failed-attempt counter and its limit, both set again on each Load, where the limit is drawn
    ''' at random.
    ''' </summary>
    Dim bytTentativi, bytMaxTentativi As Byte
    Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Me.Close()
    End Sub

    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        Dim objBco As Evnovo.Vb.BCUtils
        Dim bolOK As Boolean
        Dim tv As TypeVersione
        If Trim(TxtNome.Text) = "" Then
            MsgBox(LM.T("Inserire un nome."), MsgBoxStyle.Information, LM.T("Attivazione"))
        ElseIf Trim(TxtChiave.Text) = "" Then
            MsgBox(LM.T("Inserire una chiave."), MsgBoxStyle.Information, LM.T("Attivazione"))
        Else
            ' End stops the whole application, not just this form.
            If Helpers.BlackList.Instance.IsBlackList(TxtChiave.Text) Then End
            objBco = New Evnovo.Vb.BCUtils
            tv = objBco.DF(MyEngine.Instance.FileAttivazione, TxtNome.Text, TxtChiave.Text, tv, bolOK)
            ' A zero result from DF rejects the key, and the limits drop to base values before the
            ' warning.
            If tv = 0 Then
                MaxLetture = 10
                isVersionPro = False
                IsUltimate = False
                MsgBox(LM.T("Chiave non riconosciuta."), MsgBoxStyle.Exclamation, LM.T("Attivazione"))
                bytTentativi = bytTentativi + 1
                ' With a limit of 3, the form closes on the fourth rejected key.
                If bytTentativi > bytMaxTentativi Then
                    Me.Close()
                    Exit Sub
                Else
                End If
            Else
                ' Limits are applied before saving, so a failed save still leaves them in effect.
                SetLimit(tv)
                SalvaChiave()
                Me.Close()
            End If
        End If
    End Sub


    Private Sub FrmAttivazione_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me)
        bytTentativi = 0
        Randomize()
        ' Rnd is in [0,1), so the limit is 3, 4 or 5.
        bytMaxTentativi = Int((3 * Rnd()) + 3)
    End Sub

    Private Sub SalvaChiave()
        Dim doc As XmlDocument
        Dim strBase As String
        doc = New XmlDocument()
        ' Escape keeps characters such as & or < from breaking the XML, so A&B is stored as
        ' A&amp;B.
        strBase = "<act>" & _
           "<name>" & System.Security.SecurityElement.Escape(Trim(TxtNome.Text)) & "</name>" & _
                 "<key>" & System.Security.SecurityElement.Escape(Trim(TxtChiave.Text)) & "</key>" & _
                 "</act>"
        Try
            doc.LoadXml(strBase)
            doc.Save(MyEngine.Instance.FileAttivazione)
        Catch ex As Exception
            MessageBox.Show(LM.T("Errore salvataggio file: ") & ex.Message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' This runs even after a failed save, so the success message still appears.
        StrNomeChiave = Trim(TxtNome.Text)
        MsgBox(LM.T("Chiave valida."), MsgBoxStyle.Information, "Attivazione")
    End Sub

End Class
