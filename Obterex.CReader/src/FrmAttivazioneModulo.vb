Imports Obterex.Engine.Enums

''' <summary>
''' ? → Attivazione Moduli: a module code is checked by the licence library against the key name;
''' a valid one is added to the module file and the modules are read again.
''' </summary>
Friend Class FrmAttivazioneModulo

    Private Sub FrmAttivazioneModulo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim codice As String = Trim(txtCodice.Text)
        Dim tipo As ExtraFunctionUL
        If codice = "" Then
            MsgBox(LM.T("Inserire il codice del modulo."), MsgBoxStyle.Information, Text)
        ElseIf Not ModuliUtil.Instance.IsValidModule(StrNomeChiave, codice, tipo) Then
            MsgBox(LM.T("Codice modulo non valido."), MsgBoxStyle.Exclamation, Text)
        Else
            If Not MyEngine.Instance.Moduli.Contains(codice) Then MyEngine.Instance.Moduli.Add(codice)
            ModuliUtil.Instance.SalvaModuli()
            ModuliUtil.Instance.CaricaModuli(StrNomeChiave)
            MsgBox(LM.T("Modulo '{0}' attivato.", tipo), MsgBoxStyle.Information, Text)
            Close()
        End If
    End Sub

End Class
