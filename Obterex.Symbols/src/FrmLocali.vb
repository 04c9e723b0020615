Imports System.IO

''' <summary>
''' Simboli Locali: the descriptions of the ten local symbols, kept one a line in the user's
''' SimboliLocali.txt beside the language settings.
''' </summary>
Friend Class FrmLocali
#Region "Windows Control"
	Private Sub FrmLocali_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Runs on Load, after InitializeComponent has already set every designer text.
		LM.Translate(Me)
		If Not File.Exists(FileLocali) Then Return
		Dim righe As String() = File.ReadAllLines(FileLocali)
		For i As Short = 0 To CShort(Math.Min(righe.Length, 10) - 1)
			TxtDescrizione(i).Text = righe(i)
		Next
	End Sub

	Private Sub CmdCancella_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdCancella.Click
		TxtDescrizione(CmdCancella.GetIndex(CType(sender, Button))).Text = ""
	End Sub

	Private Sub CmdSalva_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSalva.Click
		Directory.CreateDirectory(Path.GetDirectoryName(FileLocali))
		File.WriteAllLines(FileLocali, Enumerable.Range(0, 10).Select(Function(i) TxtDescrizione(CShort(i)).Text).ToArray())
		Close()
	End Sub
#End Region

	Friend Shared ReadOnly Property FileLocali As String
		Get
			Return Path.Combine(Obterex.Langs.LangConfig.Instance.ConfigurationFolder, "SimboliLocali.txt")
		End Get
	End Property
End Class
