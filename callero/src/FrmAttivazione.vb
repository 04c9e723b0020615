' Collects a name and an activation key, checks the key, and on success applies the licence limits
' and writes the name and key to the activation file as XML. A key found on the block list ends
' the whole process at once. A rejected key resets the limits to the basic values and counts a
' failed attempt, and once that count passes a random cap chosen at load, the form closes.
Imports VB = Microsoft.VisualBasic
Imports Evnovo.Vb
Imports System.Math
Imports Obterex.Engine

Friend Class FrmAttivazione
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Failed attempts so far and the cap that ends the session; the count is reset and the cap
    ''' redrawn on every Load.
    ''' </summary>
    Dim bytTentativi As Byte
    Dim bytMaxTentativi As Byte
	
	Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
		Me.Close()
	End Sub
	
	Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        Dim IsSpeciale As Boolean
        Dim tipo As Enums.TypeVersione
		
		If Trim(TxtNome.Text) = "" Then
			MsgBox(LM.T("Inserire un nome."), MsgBoxStyle.Information, LM.T("Attivazione"))
			Exit Sub
		End If
		
		If Trim(TxtChiave.Text) = "" Then
			MsgBox(LM.T("Inserire una chiave."), MsgBoxStyle.Information, LM.T("Attivazione"))
			Exit Sub
		End If

        If Helpers.BlackList.Instance.IsBlackList(TxtChiave.Text) Then
            End
        End If

        Dim bc As New BCUtils
        bc.DF(Obterex.MyEngine.Instance.FileAttivazione, TxtNome.Text, TxtChiave.Text, tipo, IsSpeciale)

        ' A tipo of zero means the key was not recognised, so the limits fall back to ten reads
        ' with the Pro and Ultimate flags off.
        If tipo = 0 Then
            Costanti.MaxLetture = 10
            Costanti.isVersionPro = False
            Costanti.IsUltimate = False
            MsgBox(LM.T("Chiave non riconosciuta."), MsgBoxStyle.Exclamation, LM.T("Attivazione"))
            bytTentativi = bytTentativi + 1
            ' With a cap of 3 the fourth failure closes the form, since the check is strictly
            ' greater than.
            If bytTentativi > bytMaxTentativi Then
                Me.Close()
                Exit Sub
            End If
        Else
            Costanti.SetLimit(tipo)
            SalvaChiave()
            Me.Close()
        End If
	End Sub


    Private Sub FrmAttivazione_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        bytTentativi = 0
        Randomize()
        ' Rnd returns a value in [0,1), so the cap is 3, 4 or 5.
        bytMaxTentativi = Int(3 * Rnd() + 3)
	End Sub
	
	Private Sub SalvaChiave()
		Dim d As System.Xml.XmlDocument
		Dim strXml As String
		
        d = New System.Xml.XmlDocument

        ' Escape keeps characters such as < or & typed into the fields from breaking the XML
        ' before LoadXml parses it.
        strXml = "<act><name>" & System.Security.SecurityElement.Escape(Trim(TxtNome.Text)) & "</name>" & "<key>" & System.Security.SecurityElement.Escape(Trim(TxtChiave.Text)) & "</key></act>"
		Try
			d.LoadXml(strXml)
			d.Save(Obterex.MyEngine.Instance.FileAttivazione)
		Catch ex As Exception
			Windows.Forms.MessageBox.Show(LM.T("Errore salvataggio file: ") & ex.Message, LM.T("Errore"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
		End Try
		
		' The trimmed name is stored and the success message shown even when saving failed,
		' because the catch only reports the error.
		Costanti.StrNomeChiave = Trim(TxtNome.Text)
		
        MsgBox(LM.T("Chiave valida."), MsgBoxStyle.Information, "Attivazione")
	End Sub

End Class
