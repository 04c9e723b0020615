Imports Obterex.Engine.Enums

''' <summary>
''' Help → Attivazione Moduli: a module code is checked by the licence library against the key
''' name; a valid one is added to the module file and the licence is read again.
''' </summary>
Friend Class FrmAttivazioneModulo

    Private Sub FrmAttivazioneModulo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles CmdOK.Click
        Dim codice As String = Trim(TxtCodice.Text)
        Dim tipo As ExtraFunctionUL
        If codice = "" Then
            MsgBox(LM.T("Inserire il codice del modulo."), MsgBoxStyle.Information, LM.T("Attivazione Moduli"))
        ElseIf Not Engine.ModuliUtil.Instance.IsValidModule(strNomeChiave, codice, tipo) Then
            MsgBox(LM.T("Codice modulo non valido."), MsgBoxStyle.Exclamation, LM.T("Attivazione Moduli"))
        Else
            If Not MyEngine.Instance.Moduli.Contains(codice) Then MyEngine.Instance.Moduli.Add(codice)
            Engine.ModuliUtil.Instance.SalvaModuli()
            CaricaChiave()
            MsgBox(LM.T("Modulo '{0}' attivato.", tipo), MsgBoxStyle.Information, LM.T("Attivazione Moduli"))
            Me.Close()
        End If
    End Sub

    Private Sub CmdAnnulla_Click(sender As Object, e As EventArgs) Handles CmdAnnulla.Click
        Me.Close()
    End Sub

End Class
