' Lists an athlete's punches in ListPunti, classifying each code as a trail-point answer via
' GetRisposta or, failing that, as a crossing start or stop via GetAttraversamento. The athlete is
' kept in Atleta (set by the constructor or UpdateLista), and race data is read from the shared
' MyEngine instance.
Imports Obterex.Engine

Public Class FrmPunzonatureTrail
	Private Atleta As Dati.DatiAtleta

	''' <summary>
	''' Values are passed to ListPunti.Items.Add as image indexes, so their order must match the
	''' list's image list.
	''' </summary>
	Private Enum LanterneIndex
		Lanterna = 0
		Ok = 1
		Attenzione = 2
		Question = 3
		Errore = 4
		Doppia = 5
		PuntoStart = 6
		PuntoStop = 7
	End Enum

	Private ReadOnly Property Gara() As Dati.DatiGara
		Get
			Return MyEngine.Instance.Gara
		End Get
	End Property

	Public Sub New(ByVal at As Dati.DatiAtleta)
		InitializeComponent()

		Atleta = at
	End Sub

	Public Sub UpdateLista(ByVal at As Dati.DatiAtleta)
		Atleta = at

		CaricaListPunti(at)
	End Sub

	Private Sub CaricaListPunti(ByVal at As Dati.DatiAtleta)
		ListPunti.Items.Clear()
		' The list is cleared before these checks, so a missing athlete or course leaves it empty.
		If at Is Nothing Then Exit Sub

		Dim _gara As Dati.DatiGara = Me.Gara
		Dim punti = _gara.GetPercorso(at)
		If punti Is Nothing Then Exit Sub

		Dim pt = punti.GetPuntiTrail(_gara, at)
		Dim pm As Int32 = Int32.MinValue
		Dim numPunti As Int16 = 0
		Dim old As Int32
		Dim i As Int16
		Dim icon As LanterneIndex
		Dim e As ListViewItem
		' Maps each trail point name to the code of the first answer punched there; later punches
		' at that point are judged against it.
		Dim ris As New Dictionary(Of String, Int32)

		Dim risposta As String = ""
		Dim nomePunto As String = ""
		Dim valida As Boolean = False

		For i = 0 To at.NumeroPunti - 1
			old = pm
			pm = at.CodicePunto(i)

			Dim testo As String = ""

			icon = LanterneIndex.Lanterna
			If GetRisposta(pm, pt, nomePunto, risposta, valida) Then
				Dim codiceEsistente As Int32 = -1
				' Example: a punch of 41 at point P1 is stored; another 41 gives Doppia, while 42
				' (another P1 option) gives Attenzione and leaves 41 stored.
				If ris.TryGetValue(nomePunto, codiceEsistente) Then
					If codiceEsistente = pm Then
						icon = LanterneIndex.Doppia
					Else
						icon = LanterneIndex.Attenzione
						testo = nomePunto & " - " & risposta & " - " & LM.T("Non valida")
					End If
				Else
					If valida Then
						icon = LanterneIndex.Ok
					Else
						icon = LanterneIndex.Errore
					End If
					ris(nomePunto) = pm
					testo = nomePunto & " - " & risposta
				End If
			Else
				' Codes that are not answers only get text when they match a crossing; otherwise
				' the icon is Question and the text stays empty.
				icon = GetAttraversamento(pm)
				If icon = LanterneIndex.PuntoStart Then
					testo = "Start"
				ElseIf icon = LanterneIndex.PuntoStop Then
					testo = "Stop"
				End If
			End If

			e = ListPunti.Items.Add(Format(i + 1, "00"), icon)
			e.SubItems.Add(pm.ToString())
			e.SubItems.Add(Helpers.Instance.SoloTempoPositivo(at.TempoSplit(i)))
			e.SubItems.Add(testo)
		Next
	End Sub

	''' <summary>
	''' Returns True at the first point, in list order, where an enabled option A to F or Z has this
	''' code, checked in that order; valida is a case-insensitive match of that letter with
	''' Corretto.
	''' </summary>
	Private Function GetRisposta(ByVal codice As Int32, ByVal punti As List(Of Dati.DatiPuntoPercorsoTrail), ByRef nomePunto As String, ByRef risposta As String, ByRef valida As Boolean) As Boolean
		nomePunto = ""
		risposta = ""
		valida = False

		For Each p In punti
			' Points with ATempo set are skipped and never match.
			If p.ATempo Then
			Else
				nomePunto = p.Nome
				If p.EnableA AndAlso codice = p.A Then
					risposta = "A"
					valida = String.Compare(p.Corretto, "A", True) = 0
					Return True
				End If
				If p.EnableB AndAlso codice = p.B Then
					risposta = "B"
					valida = String.Compare(p.Corretto, "B", True) = 0
					Return True
				End If
				If p.EnableC AndAlso codice = p.C Then
					risposta = "C"
					valida = String.Compare(p.Corretto, "C", True) = 0
					Return True
				End If
				If p.EnableD AndAlso codice = p.D Then
					risposta = "D"
					valida = String.Compare(p.Corretto, "D", True) = 0
					Return True
				End If
				If p.EnableE AndAlso codice = p.E Then
					risposta = "E"
					valida = String.Compare(p.Corretto, "E", True) = 0
					Return True
				End If
				If p.EnableF AndAlso codice = p.F Then
					risposta = "F"
					valida = String.Compare(p.Corretto, "F", True) = 0
					Return True
				End If
				If p.EnableZ AndAlso codice = p.Z Then
					risposta = "Z"
					valida = String.Compare(p.Corretto, "Z", True) = 0
					Return True
				End If
			End If
		Next

		' Cleared because the loop leaves the last point's name here when nothing matched.
		nomePunto = ""

		Return False
	End Function

	Private Function GetAttraversamento(ByVal codice As Int32) As LanterneIndex
		For Each at In Gara.Attraversamenti
			' The first crossing with a match wins, and Punto1Ex is tested before Punto2Ex.
			If at.Punto1Ex = codice Then Return LanterneIndex.PuntoStop
			If at.Punto2Ex = codice Then Return LanterneIndex.PuntoStart
		Next

		Return LanterneIndex.Question
	End Function

	Private Sub FrmPunzonatureTrail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		CaricaListPunti(Atleta)
	End Sub
End Class
