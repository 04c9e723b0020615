' Fills a FileSymbols object with the classes, courses and points read through an OcadFile, first
' asking the user whether to clear data already present. ImportaOcad, reached through the shared
' Instance, walks each course's elements and turns starts and controls into point names. It
' creates special, extra and finish points on demand through GetPuntoSpeciale, AggiungiPuntiExtra
' and CreaPuntoArrivo. Those helpers keep their points in three dictionaries and take unique names
' from NomeLibero, which checks NomiUsati; the dictionaries and the name list are reset at the
' start of each import. After the courses, each start and control becomes a point whose
' description codes GetIdImmagine maps to image ids, and the generated points are appended after
' them.
Imports Evnovo
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati
Imports Obterex.Impex

Public Class ImportOcad
	''' <summary>
	''' One special point per instruction type, shared by every course of the import and added to
	''' the points only once, at the end.
	''' </summary>
	Private Cambi As New Dictionary(Of TypeIstruzioniSpeciali, DatiPunto)
	''' <summary>
	''' Extra points keyed by the control value joined to the value of the marker element just
	''' before it, so a repeated pair reuses one point.
	''' </summary>
	Private PuntiExtra As New Dictionary(Of String, DatiPunto)
	''' <summary>
	''' Control list read from the file; GetPunto searches it, so it must be loaded before any
	''' course element is processed.
	''' </summary>
	Private ControlPoints As List(Of OcadControlPoint)
	''' <summary>
	''' Finish points keyed either by the finish value alone or by the finish value joined to the
	''' preceding marker's value, depending on the branch taken in CreaPuntoArrivo.
	''' </summary>
	Private Arrivi As New Dictionary(Of String, DatiPunto)
	''' <summary>
	''' Names already taken: the names of points present before the import plus every name
	''' NomeLibero has returned during it.
	''' </summary>
	Private NomiUsati As New List(Of String)

	''' <summary>
	''' Tries prefix plus numero, then counts upward until the name is not taken, and records the
	''' result so that later calls skip it. For example, with "S1" taken, NomeLibero("S", 1) returns
	''' "S2".
	''' </summary>
	Private Function NomeLibero(ByVal prefisso As String, ByVal numero As Integer) As String
		Dim nome As String = String.Format("{0}{1}", prefisso, numero)
		While NomiUsati.Contains(nome)
			numero += 1
			nome = String.Format("{0}{1}", prefisso, numero)
		End While
		NomiUsati.Add(nome)
		Return nome
	End Function

	''' <summary>
	''' Single shared instance; the constructor is private, so every import goes through this object
	''' and its per-import fields.
	''' </summary>
	Public Shared ReadOnly Instance As New ImportOcad

	Public Sub ImportaOcad(ByVal symFile As FileSymbols, ByVal file As String)
		' Clearing here means special, extra and finish points are numbered again from 1 for
		' each imported file, skipping names already used by existing points.
		Cambi.Clear()
		Arrivi.Clear()
		PuntiExtra.Clear()
		Dim varianti As Boolean = False
		' The question is asked only when something is already present. Answering No keeps the
		' existing data, and the imported classes, courses and points are appended to it.
		If symFile.Points.Count > 0 OrElse symFile.Courses.Count > 0 OrElse symFile.Classes.Count > 0 Then
			If MessageBox.Show("Cancellare i dati già inseriti?", "Importa Ocad", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
				symFile.Points.Clear()
				symFile.Classes.Clear()
				symFile.Courses.Clear()
			End If
		End If
		' Rebuilt after the optional clear, so the names of deleted points become free again and
		' generated names avoid only points that remain.
		NomiUsati.Clear()
		For Each pEsistente As DatiPunto In symFile.Points
			NomiUsati.Add(pEsistente.Name)
		Next

		' The file is opened before the Try, so the Finally block only has to close a file that
		' was actually opened.
		Dim f As New OcadFile(file)
		Try
			' Loaded before the courses because AggiungiPuntiExtra and CreaPuntoArrivo look up
			' marker codes in this list through GetPunto.
			ControlPoints = f.GetControls()

			Dim map As New Dictionary(Of Integer, DatiPunto)

			' Classes come from the file only when automatic classes are off; otherwise one class
			' per course, named after it, is added inside the course loop.
			If Not f.createAutoClasses Then
				For Each category As OcadCategory In f.GetClasses()
					Dim cl As New DatiCategoriaLista
					cl.Name = category.name
					cl.Course = category.course

					symFile.Classes.Add(cl)
				Next
			End If

			' Holds the "m" element that came immediately before the current element, or Nothing;
			' the "c" and "f" cases read it.
			Dim ultimoPuntoControllo As Obterex.Impex.OcadCourse.Element = Nothing
			For Each course As OcadCourse In f.GetCourses()
				Dim tra As New DatiPercorsoLista
				tra.Name = course.name
				tra.Climb = course.climb
				tra.Lenght = course.length

				' Example: elements s 1, m 7, c 31 give Points "1", "X1", "31", because the marker
				' is stored, then the control first adds the extra point keyed "317" and then its
				' own code.
				For Each courseObject As OcadCourse.Element In course.courseObjects
					Select Case courseObject.type
						Case "c"
							' Without a preceding marker, a control adds only its own code.
							If ultimoPuntoControllo IsNot Nothing Then
								tra.Points.Add(AggiungiPuntiExtra(courseObject, ultimoPuntoControllo))
							End If
							Dim sPuntoControllo As String = String.Format("{0}", courseObject.value)
							tra.Points.Add(sPuntoControllo)
						Case "s"
							Dim sPartenza As String = String.Format("{0}", courseObject.value)
							tra.Points.Add(sPartenza)
						Case "f"
							' If a marker came just before the finish, a marker-specific finish
							' point is created; otherwise the finish is keyed by its own value,
							' with the course's fromLastToFinish as distance.
							tra.Points.Add(CreaPuntoArrivo(courseObject, ultimoPuntoControllo, course.fromLastToFinish))
						Case "r"
							' Variants add nothing to the course and only set the flag that
							' triggers the message at the end.
							varianti = True
						Case "g"
							' The same special point name is added for every course that uses this
							' instruction.
							tra.Points.Add(GetPuntoSpeciale(TypeIstruzioniSpeciali.CambioCarta).Name)
						Case "k"
							tra.Points.Add(GetPuntoSpeciale(TypeIstruzioniSpeciali.Attraversamento).Name)
						Case "m"
							ultimoPuntoControllo = courseObject
							' Skipping the reset below keeps the marker for exactly the next
							' element.
							Continue For
						Case "w"
							tra.Points.Add(GetPuntoSpeciale(TypeIstruzioniSpeciali.PassaggioObbligato).Name)

						Case Else

					End Select
					' Every element type except "m", including unknown ones, clears the marker, so
					' a marker can only affect the element that immediately follows it.
					ultimoPuntoControllo = Nothing
				Next

				symFile.Courses.Add(tra)

				If f.createAutoClasses Then
					Dim cl As New DatiCategoriaLista
					cl.Name = course.name
					cl.Course = course.name

					symFile.Classes.Add(cl)
				End If

			Next

			' Only points of type "s" and "c" reach the point list; finish and other types are
			' skipped, because finish points come from Arrivi instead.
			For Each cp As OcadControlPoint In ControlPoints
				Dim p As New DatiPunto
				p.Code = cp.code
				p.Name = cp.code
				p.ImgB = GetIdImmagine(cp.columnB)
				p.ImgC = GetIdImmagine(cp.columnC)
				p.ImgD = GetIdImmagine(cp.columnD)
				p.ImgE = GetIdImmagine(cp.columnE)
				p.ImgF = GetIdImmagine(cp.columnF)
				p.ImgG = GetIdImmagine(cp.columnG)
				p.ImgH = GetIdImmagine(cp.columnH)

				p.Text = cp.text

				' The separators are checked in the order x, / and ;, so "4x2/1" counts as a
				' Dimensione. Only the first two parts are kept: "1x2x3" gives Dim1 "1" and Dim2
				' "2". A size without a separator, such as "3", becomes Altezza with Dim1 "3".
				If Not String.IsNullOrEmpty(cp.size) Then
					If cp.size.Contains("x") Then
						Dim dim1 As String() = cp.size.Split("x"c)
						If dim1 IsNot Nothing AndAlso dim1.Length >= 2 Then
							p.Dimension = TypeDimensioni.Dimensione
							p.Dim1 = dim1(0)
							p.Dim2 = dim1(1)
						End If
					ElseIf cp.size.Contains("/") Then
						Dim dim1 As String() = cp.size.Split("/"c)
						If dim1 IsNot Nothing AndAlso dim1.Length >= 2 Then
							p.Dimension = TypeDimensioni.AltezzaPendio
							p.Dim1 = dim1(0)
							p.Dim2 = dim1(1)
						End If
					ElseIf cp.size.Contains(";") Then
						Dim dim1 As String() = cp.size.Split(";"c)
						If dim1 IsNot Nothing AndAlso dim1.Length >= 2 Then
							p.Dimension = TypeDimensioni.AltezzaDueOggetti
							p.Dim1 = dim1(0)
							p.Dim2 = dim1(1)
						End If
					Else
						p.Dimension = TypeDimensioni.Altezza
						p.Dim1 = cp.size
					End If

				End If
				Select Case cp.type
					Case "s"
						p.Type = TypePunto.Start
						' When ConvertTo returns a value below zero, such as its -1 fallback, Code
						' is emptied while Name keeps the original text.
						Dim ctrl As Integer = Utils.Instance.ConvertTo(p.Code, -1)
						If ctrl < 0 Then
							p.Code = ""
						End If

						' Every start gets the fixed image 1001 in column A; controls keep the
						' default ImgA.
						p.ImgA = 1001
					Case "c"
						p.Type = TypePunto.Normal
						p.Text = cp.text
					Case "f"
						Continue For
					Case "d", "t", "n", "m", "u"
						Continue For
					Case Else
						Continue For
				End Select


				symFile.Points.Add(p)
			Next

			' Generated points follow the file's starts and controls, in the order special, extra,
			' then finish.
			symFile.Points.AddRange(Cambi.Values)
			symFile.Points.AddRange(PuntiExtra.Values)
			symFile.Points.AddRange(Arrivi.Values)

			Dim errori As New List(Of DatiErrore)
			' Variants are the only case that adds an entry, so the log form appears only when an
			' "r" element was met.
			If varianti Then
				errori.Add(New DatiErrore(TypeErrore.Errore, "Le varianti non sono state importate."))
			End If
			If errori.Count > 0 Then
				Dim frmErr As New FrmLog(errori)
				frmErr.ShowDialog()
			End If
		Catch ex As Exception
			Throw ex
		Finally
			' Errors from Close are swallowed so that they cannot replace an exception raised by
			' the import itself.
			Try
				f.Close()
			Catch
			End Try
		End Try
	End Sub

	Private Sub New()
	End Sub

	''' <summary>
	''' An empty column gives 0, while text that is present but not recognised gives 1003 from the
	''' tables. Texts with a prefix "N." go to that column's table; any other text is split at its
	''' dots, and the first two parts go to GetImmagineColonnaOcad2018. For example, "216.0" gives
	''' 101, and text without a dot gives 0.
	''' </summary>
	Private Function GetIdImmagine(ByVal text As String) As Integer
		If String.IsNullOrEmpty(text) Then Return 0
		' "10." to "13." are not caught by "1." because StartsWith("1.") needs the dot as the
		' second character.
		If text.StartsWith("0.") Then Return GetImmagineColonnaC(text)
		If text.StartsWith("1.") Then Return GetImmagineColonnaD1(text)
		If text.StartsWith("2.") Then Return GetImmagineColonnaD2(text)
		If text.StartsWith("3.") Then Return GetImmagineColonnaD3(text)
		If text.StartsWith("4.") Then Return GetImmagineColonnaD4(text)
		If text.StartsWith("5.") Then Return GetImmagineColonnaD5(text)
		If text.StartsWith("6.") Then Return GetImmagineColonnaD6(text)
		If text.StartsWith("7.") Then Return GetImmagineColonnaD7(text)
		If text.StartsWith("8.") Then Return GetImmagineColonnaE(text)
		If text.StartsWith("10.") Then Return GetImmagineColonnaF(text)
		If text.StartsWith("11.") Then Return GetImmagineColonnaG(text)
		If text.StartsWith("12.") Then Return GetImmagineColonnaH(text)
		' "12." and "13." share one table, which strips both prefixes.
		If text.StartsWith("13.") Then Return GetImmagineColonnaH(text)

		' Example: "222.5" splits into "222" and "5" and gives 208, while "222.0" gives 207. No
		' "9." prefix is tested, so such text also takes this path.
		Dim parti() As String = text.Split("."c)
		If parti Is Nothing OrElse parti.Length < 2 Then Return 0
		Return GetImmagineColonnaOcad2018(Utils.Instance.ConvertTo(parti(0)), Utils.Instance.ConvertTo(parti(1)))
	End Function
	Private Function GetImmagineColonnaC(ByVal text As String) As Integer
		' Replace strips every "0." in the text, not only the leading one. "0.101" becomes 101 and
		' gives 1012, and "0.3" gives 1030. Codes that are not listed, or that ConvertTo cannot
		' read, fall through to 1003.
		Select Case Utils.Instance.ConvertTo(text.Replace("0.", ""), -1)
			Case 101
				Return 1012
			Case 102
				Return 1015
			Case 103
				Return 1016
			Case 104
				Return 1011
			Case 105
				Return 1024
			Case 106
				Return 1028
			Case 107
				Return 1027
			Case 108
				Return 1023
			Case 205
				Return 1024
			Case 206
				Return 1028
			Case 207
				Return 1027
			Case 208
				Return 1023
			Case 3
				Return 1030
			Case 4
				Return 1040
			Case 5
				Return 1050
		End Select

		Return 1003
	End Function
	Private Function GetImmagineColonnaD1(ByVal text As String) As Integer
		' Maps the number after "1." to an image id in the 100 range, for example "1.4" to 101;
		' unlisted numbers give 1003.
		Select Case Utils.Instance.ConvertTo(text.Replace("1.", ""), -1)
			Case 1
				Return 104
			Case 2
				Return 105
			Case 3
				Return 107
			Case 4
				Return 101
			Case 5
				Return 102
			Case 6
				Return 103
			Case 7
				Return 108
			Case 8
				Return 109
			Case 9
				Return 110
			Case 10
				Return 111
			Case 11
				Return 112
			Case 12
				Return 113
			Case 13
				Return 114
			Case 14
				Return 115
			Case 15
				Return 116
			Case 16
				Return 117
			Case Else

		End Select

		Return 1003
	End Function
	Private Function GetImmagineColonnaD2(ByVal text As String) As Integer
		' Maps the number after "2." to the 200 range, for example "2.2" to 210 and "2.8" to 202.
		Select Case Utils.Instance.ConvertTo(text.Replace("2.", ""), -1)
			Case 1
				Return 201
			Case 2
				Return 210
			Case 3
				Return 203
			Case 4
				Return 204
			Case 5
				Return 205
			Case 6
				Return 209
			Case 7
				Return 206
			Case 8
				Return 202
			Case 9
				Return 208
			Case Else

		End Select

		Return 1003
	End Function
	Private Function GetImmagineColonnaD3(ByVal text As String) As Integer
		' Maps the number after "3." to the 300 range, for example "3.6" to 311.
		Select Case Utils.Instance.ConvertTo(text.Replace("3.", ""), -1)
			Case 1
				Return 301
			Case 2
				Return 302
			Case 3
				Return 303
			Case 4
				Return 304
			Case 5
				Return 305
			Case 6
				Return 311
			Case 7
				Return 306
			Case 8
				Return 308
			Case 9
				Return 309
			Case 10
				Return 310
			Case 11
				Return 313
			Case Else

		End Select

		Return 1003
	End Function
	Private Function GetImmagineColonnaD4(ByVal text As String) As Integer
		' Maps the number after "4." to the 400 range, for example "4.8" to 413.
		Select Case Utils.Instance.ConvertTo(text.Replace("4.", ""), -1)
			Case 1
				Return 401
			Case 2
				Return 402
			Case 3
				Return 403
			Case 4
				Return 404
			Case 5
				Return 405
			Case 6
				Return 409
			Case 7
				Return 407
			Case 8
				Return 413
			Case 9
				Return 414
			Case 10
				Return 412
			Case Else

		End Select

		Return 1003
	End Function
	Private Function GetImmagineColonnaD5(ByVal text As String) As Integer
		' Maps the number after "5." to the 500 range; the order differs from the input, for
		' example "5.4" gives 506 and "5.16" gives 519.
		Select Case Utils.Instance.ConvertTo(text.Replace("5.", ""), -1)
			Case 1
				Return 501
			Case 2
				Return 502
			Case 3
				Return 503
			Case 4
				Return 506
			Case 5
				Return 510
			Case 6
				Return 511
			Case 7
				Return 512
			Case 8
				Return 504
			Case 9
				Return 505
			Case 10
				Return 513
			Case 11
				Return 507
			Case 12
				Return 514
			Case 13
				Return 508
			Case 14
				Return 515
			Case 15
				Return 509
			Case 16
				Return 519
			Case 17
				Return 516
			Case 18
				Return 517
			Case 19
				Return 520
			Case 20
				Return 521
			Case 21
				Return 522
			Case 22
				Return 518
			Case 23
				Return 523
			Case 24
				Return 524
			Case Else

		End Select


		Return 1003
	End Function
	Private Function GetImmagineColonnaD6(ByVal text As String) As Integer
		' Only "6.1" and "6.2" are mapped, to 611 and 612.
		Select Case Utils.Instance.ConvertTo(text.Replace("6.", ""), -1)
			Case 1
				Return 611
			Case 2
				Return 612
			Case Else

		End Select

		Return 1003
	End Function
	Private Function GetImmagineColonnaD7(ByVal text As String) As Integer
		' The text is not examined; every "7." entry gives 1003.
		Dim codice As String = text
		Return 1003
	End Function
	Private Function GetImmagineColonnaE(ByVal text As String) As Integer

		' The "8." codes map to the 700 range: "8.1" gives 715, and 2 to 11 give 705 to 714.
		Select Case Utils.Instance.ConvertTo(text.Replace("8.", ""), -1)
			Case 1
				Return 715
			Case 2
				Return 705
			Case 3
				Return 706
			Case 4
				Return 707
			Case 5
				Return 708
			Case 6
				Return 709
			Case 7
				Return 710
			Case 8
				Return 711
			Case 9
				Return 712
			Case 10
				Return 713
			Case 11
				Return 714
			Case Else

		End Select


		Return 1003
	End Function
	Private Function GetImmagineColonnaF(ByVal text As String) As Integer
		' Only "10.1" and "10.2" are mapped, to 701 and 702.
		Select Case Utils.Instance.ConvertTo(text.Replace("10.", ""), -1)
			Case 1
				Return 701
			Case 2
				Return 702
			Case Else

		End Select

		Return 1003
	End Function
	Private Function GetImmagineColonnaG(ByVal text As String) As Integer
		' Three-digit codes pick a group by their first two digits and an image by the last digit,
		' and each group repeats one offset order. For example, 101 to 108 give 8012, 8015, 8016,
		' 8011, 8014, 8018, 8017 and 8013. Short codes such as 7, 9 and 15 map to single images.
		Select Case Utils.Instance.ConvertTo(text.Replace("11.", ""), -1)
			Case 101
				Return 8012
			Case 102
				Return 8015
			Case 103
				Return 8016
			Case 104
				Return 8011
			Case 105
				Return 8014
			Case 106
				Return 8018
			Case 107
				Return 8017
			Case 108
				Return 8013
			Case 201
				Return 8022
			Case 202
				Return 8025
			Case 203
				Return 8026
			Case 204
				Return 8021
			Case 205
				Return 8024
			Case 206
				Return 8028
			Case 207
				Return 8027
			Case 208
				Return 8023
			Case 301
				Return 8062
			Case 302
				Return 8065
			Case 303
				Return 8066
			Case 304
				Return 8061
			Case 305
				Return 8064
			Case 306
				Return 8068
			Case 307
				Return 8067
			Case 308
				Return 8063
			Case 401
				Return 8032
			Case 402
				Return 8035
			Case 403
				Return 8036
			Case 404
				Return 8031
			Case 405
				Return 8034
			Case 406
				Return 8038
			Case 407
				Return 8037
			Case 408
				Return 8033
			Case 501
				Return 8042
			Case 502
				Return 8045
			Case 503
				Return 8046
			Case 504
				Return 8041
			Case 505
				Return 8044
			Case 506
				Return 8048
			Case 507
				Return 8047
			Case 508
				Return 8043
			Case 601
				Return 8052
			Case 602
				Return 8055
			Case 603
				Return 8056
			Case 604
				Return 8051
			Case 605
				Return 8054
			Case 606
				Return 8058
			Case 607
				Return 8057
			Case 608
				Return 8053
			Case 7
				Return 812
			Case 801
				Return 8102
			Case 802
				Return 8105
			Case 803
				Return 8106
			Case 804
				Return 8101
			Case 805
				Return 8104
			Case 806
				Return 8108
			Case 807
				Return 8107
			Case 808
				Return 8103
			Case 9
				Return 8072
			Case 10
				Return 8076
			Case 11
				Return 808
			Case 12
				Return 813
			Case 13
				Return 809
			Case 141
				Return 8092
			Case 142
				Return 8095
			Case 143
				Return 8096
			Case 144
				Return 8091
			Case 145
				Return 8094
			Case 146
				Return 8098
			Case 147
				Return 8097
			Case 148
				Return 8093
			Case 15
				Return 811
			Case Else

		End Select

		Return 1003
	End Function
	Private Function GetImmagineColonnaG12(ByVal text As String) As Integer
		' The same table as for "11.", except that 701 to 708 map to the same images as 801 to 808
		' and a bare 7 is not listed.
		Select Case Utils.Instance.ConvertTo(text.Replace("12.", ""), -1)
			Case 101
				Return 8012
			Case 102
				Return 8015
			Case 103
				Return 8016
			Case 104
				Return 8011
			Case 105
				Return 8014
			Case 106
				Return 8018
			Case 107
				Return 8017
			Case 108
				Return 8013
			Case 201
				Return 8022
			Case 202
				Return 8025
			Case 203
				Return 8026
			Case 204
				Return 8021
			Case 205
				Return 8024
			Case 206
				Return 8028
			Case 207
				Return 8027
			Case 208
				Return 8023
			Case 301
				Return 8062
			Case 302
				Return 8065
			Case 303
				Return 8066
			Case 304
				Return 8061
			Case 305
				Return 8064
			Case 306
				Return 8068
			Case 307
				Return 8067
			Case 308
				Return 8063
			Case 401
				Return 8032
			Case 402
				Return 8035
			Case 403
				Return 8036
			Case 404
				Return 8031
			Case 405
				Return 8034
			Case 406
				Return 8038
			Case 407
				Return 8037
			Case 408
				Return 8033
			Case 501
				Return 8042
			Case 502
				Return 8045
			Case 503
				Return 8046
			Case 504
				Return 8041
			Case 505
				Return 8044
			Case 506
				Return 8048
			Case 507
				Return 8047
			Case 508
				Return 8043
			Case 601
				Return 8052
			Case 602
				Return 8055
			Case 603
				Return 8056
			Case 604
				Return 8051
			Case 605
				Return 8054
			Case 606
				Return 8058
			Case 607
				Return 8057
			Case 608
				Return 8053
			Case 701
				Return 8102
			Case 702
				Return 8105
			Case 703
				Return 8106
			Case 704
				Return 8101
			Case 705
				Return 8104
			Case 706
				Return 8108
			Case 707
				Return 8107
			Case 708
				Return 8103
			Case 801
				Return 8102
			Case 802
				Return 8105
			Case 803
				Return 8106
			Case 804
				Return 8101
			Case 805
				Return 8104
			Case 806
				Return 8108
			Case 807
				Return 8107
			Case 808
				Return 8103
			Case 9
				Return 8072
			Case 10
				Return 8076
			Case 11
				Return 808
			Case 12
				Return 813
			Case 13
				Return 809
			Case 141
				Return 8092
			Case 142
				Return 8095
			Case 143
				Return 8096
			Case 144
				Return 8091
			Case 145
				Return 8094
			Case 146
				Return 8098
			Case 147
				Return 8097
			Case 148
				Return 8093
			Case 15
				Return 811
			Case Else

		End Select

		Return 1003
	End Function
	''' <summary>
	''' Both the "12." and the "13." prefixes are removed before ConvertTo.
	''' </summary>
	Private Function GetImmagineColonnaH(ByVal text As String) As Integer

		Dim iTipoCl As Integer = Utils.Instance.ConvertTo(text.Replace("12.", "").Replace("13.", ""), -1)

		' Example: "12.2" becomes 2 and gives 901, while "13.101" becomes 101 and is passed on as
		' "12.101", giving 8012.
		Select Case iTipoCl
			Case 1
				Return 904
			Case 2
				Return 901
			Case 3
				Return 902
			Case 4
				Return 903
			Case Else
				' Values above 100 use the same keys as the "11." table, so the text, with a
				' "13." prefix read as "12.", goes on to GetImmagineColonnaG12.
				If iTipoCl > 100 Then Return GetImmagineColonnaG12(text.Replace("13.", "12."))

		End Select


		Return 1003
	End Function

	''' <summary>
	''' t1 and t2 are the two numbers before and after the dot. Codes 101 to 103 reproduce the "0."
	''' table: "101.3" gives 1011, as "0.104" does. When an inner Select finds no matching t2,
	''' control leaves the outer Select and reaches the final return of 1003.
	''' </summary>
	Private Function GetImmagineColonnaOcad2018(ByVal t1 As Integer, ByVal t2 As Integer) As Integer
		Select Case t1
			Case 101 'tavolo
				Select Case t2
					Case 0
						Return 1012
					Case 1
						Return 1015
					Case 2
						Return 1016
					Case 3
						Return 1011
					Case 4
						Return 1024
					Case 5
						Return 1028
					Case 6
						Return 1027
					Case 7
						Return 1023
				End Select
			Case 102 'altro tavolo
				Select Case t2
					Case 0
						Return 1030
					Case 1
						Return 1040
				End Select
			Case 103 'altro tavolo
				Return 1050
			Case 201
				Return 101
			Case 202
				Return 102
			Case 203
				Return 103
			Case 204
				Return 104
			Case 205
				Return 105
			Case 206
				Return 106
			Case 207
				Return 107
			Case 208
				Return 108
			Case 209
				Return 109
			Case 210
				Return 110
			Case 211
				Return 111
			Case 212
				Return 112
			Case 213
				Return 113
			Case 214
				Return 114
			Case 215
				Return 115
			Case 216
				Return 201
			Case 217
				Return 202
			Case 218
				Return 203
			Case 219
				Return 204
			Case 220
				Return 205
			Case 221
				Return 206
			Case 222
				' Only minor value 5 selects the alternative image; any other t2 gives 207.
				If t2 = 5 Then
					Return 208
				Else
					Return 207
				End If
			Case 223
				Return 301
			Case 224
				Return 302
			Case 225
				Return 303
			Case 226
				Return 304
			Case 227
				Return 305
			Case 228
				Return 306
			Case 229
				Return 307

			Case 230
				Return 308
			Case 231
				Return 309
			Case 232
				Return 310
			Case 233
				Return 311
			Case 234
				Return 312
			Case 235
				Return 401
			Case 236
				Return 402
			Case 237
				Return 403
			Case 238
				Return 404
			Case 239
				Return 405
			Case 240
				Return 406
			Case 241
				Return 407
			Case 242
				Return 408
			Case 243
				Return 409
			Case 244
				Return 410
			Case 245
				Return 501
			Case 246
				Return 502
			Case 247
				Return 503
			Case 248
				Return 504
			Case 249
				Return 505
			Case 250
				Return 506
			Case 251
				Return 507
			Case 252
				Return 508
			Case 253
				Return 509
			Case 254
				If t2 = 5 Then
					Return 511
				Else
					Return 510
				End If
			Case 255
				Return 519
			Case 256
				Return 517

			Case 257
				Return 210
			Case 258
				Return 411
			Case 259
				Return 412
			Case 260
				Return 516

			Case 262
				Return 610
			Case 263
				Return 611
			Case 264
				Return 612
			Case 265
				Return 512
			Case 319, 310, 311, 316  'ocad 10
				Return 1003
			Case 328 'ocad 11.0
				Return 1003
			Case 401
				Return 701
			Case 402
				Return 702
			Case 405
				' t2 of 1 gives 715, as "8.1" does in GetImmagineColonnaE; any other t2 gives 705.
				If t2 = 1 Then
					Return 715
				Else
					Return 705
				End If
			Case 406
				Return 706
			Case 407
				Return 707
			Case 408
				Return 708
			Case 409
				Return 709
			Case 410
				Return 710
			Case 411
				Return 711
			Case 412
				Return 712
			Case 413
				Return 713
			Case 414
				Return 714
			' Codes 501 to 508 each pick one eight-image group, with t2 0 to 7 matching last
			' digits 1 to 8 of the three-digit "11." codes. For example, "501.0" gives 8012, as
			' "11.101" does, and "503.0" gives 8032, as "11.401" does.
			Case 501
				Select Case t2
					Case 0
						Return 8012
					Case 1
						Return 8015
					Case 2
						Return 8016
					Case 3
						Return 8011
					Case 4
						Return 8014
					Case 5
						Return 8018
					Case 6
						Return 8017
					Case 7
						Return 8013
				End Select

			Case 502
				Select Case t2
					Case 0
						Return 8022
					Case 1
						Return 8025
					Case 2
						Return 8026
					Case 3
						Return 8021
					Case 4
						Return 8024
					Case 5
						Return 8028
					Case 6
						Return 8027
					Case 7
						Return 8023
				End Select

			Case 503
				Select Case t2
					Case 0
						Return 8032
					Case 1
						Return 8035
					Case 2
						Return 8036
					Case 3
						Return 8031
					Case 4
						Return 8034
					Case 5
						Return 8038
					Case 6
						Return 8037
					Case 7
						Return 8033
				End Select

			Case 504
				Select Case t2
					Case 0
						Return 8042
					Case 1
						Return 8045
					Case 2
						Return 8046
					Case 3
						Return 8041
					Case 4
						Return 8044
					Case 5
						Return 8048
					Case 6
						Return 8047
					Case 7
						Return 8043
				End Select

			Case 505
				Select Case t2
					Case 0
						Return 8052
					Case 1
						Return 8055
					Case 2
						Return 8056
					Case 3
						Return 8051
					Case 4
						Return 8054
					Case 5
						Return 8058
					Case 6
						Return 8057
					Case 7
						Return 8053
				End Select

			Case 506
				Select Case t2
					Case 0
						Return 8062
					Case 1
						Return 8065
					Case 2
						Return 8066
					Case 3
						Return 8061
					Case 4
						Return 8064
					Case 5
						Return 8068
					Case 6
						Return 8067
					Case 7
						Return 8063
				End Select

			Case 507
				Select Case t2
					Case 0
						Return 8092
					Case 1
						Return 8095
					Case 2
						Return 8096
					Case 3
						Return 8091
					Case 4
						Return 8094
					Case 5
						Return 8098
					Case 6
						Return 8097
					Case 7
						Return 8093
				End Select

			Case 508
				Select Case t2
					Case 0
						Return 8102
					Case 1
						Return 8105
					Case 2
						Return 8106
					Case 3
						Return 8101
					Case 4
						Return 8104
					Case 5
						Return 8108
					Case 6
						Return 8107
					Case 7
						Return 8103
				End Select

			Case 509
				Select Case t2
					Case 0
						Return 8072
					Case 1
					Case 2
						Return 8076
				End Select

			Case 510
				Return 808
			Case 511
				Return 809
			Case 512
				Return 811
			Case 514
				Return 812
			Case 601
				Return 901
			Case 602
				Return 902
			Case 603
				Return 903
			Case 604
				Return 904
		End Select


		Return 1003
	End Function

	''' <summary>
	''' Linear search returning the first control whose code equals name, or Nothing; ControlPoints
	''' must already hold the file's controls.
	''' </summary>
	Private Function GetPunto(ByVal name As String) As OcadControlPoint
		For Each p As OcadControlPoint In ControlPoints
			If p.code = name Then Return p
		Next
		Return Nothing
	End Function

	''' <summary>
	''' Creates one point per instruction type, shared by every course. Names follow creation
	''' order, skipping names in use: the first type used is S1, the second S2. ImgA stores the enum value itself.
	''' </summary>
	Private Function GetPuntoSpeciale(ByVal type As TypeIstruzioniSpeciali) As DatiPunto
		Dim p As DatiPunto = Nothing
		If Cambi.TryGetValue(type, p) Then
			Return p
		Else
			p = New DatiPunto
			p.Name = NomeLibero("S", Cambi.Count + 1)
			p.ImgA = type
			p.Type = TypePunto.Special
			p.Dim1 = "0"
			Cambi(type) = p
			Return p
		End If
	End Function
	''' <summary>
	''' controlA is the finish element and controlTratto the marker just before it, if any. Returns
	''' the name of the finish point to add to the course, creating the point on first use.
	''' </summary>
	Private Function CreaPuntoArrivo(ByVal controlA As Impex.OcadCourse.Element, ByVal controlTratto As Impex.OcadCourse.Element, ByVal distance As Integer) As String
		Dim p As DatiPunto = Nothing

		Dim pOcad As OcadControlPoint = Nothing
		If controlTratto IsNot Nothing Then pOcad = GetPunto(String.Format("{0}", controlTratto.value))

		Dim code As String

		' This branch runs with no marker, or with a marker whose code is not among the controls.
		' The point is then named after the finish value itself, without NomeLibero.
		If pOcad Is Nothing Then
			code = String.Format("{0}", controlA.value)
			If Arrivi.TryGetValue(code, p) Then
				Return p.Name
			Else
				p = New DatiPunto
				p.ImgA = 10010
				p.Type = TypePunto.Finish
				p.Name = code
				' Courses that reach this entry later reuse the point, so the distance of the
				' first course that created it is kept.
				p.Dim1 = distance
				Arrivi(code) = p

				Return p.Name
			End If
		Else
			' Example: finish value 100 with marker 7 gives key "1007", separate from the plain
			' "100" entry of the other branch.
			code = String.Format("{0}{1}", controlA.value, controlTratto.value)
			If Arrivi.TryGetValue(code, p) Then
				Return p.Name
			Else
				p = New DatiPunto
				p.ImgA = 10010
				p.Type = TypePunto.Finish
				' Arrivi.Count includes entries from both branches, so with one plain finish
				' already stored, numbering starts by trying "AS2".
				p.Name = NomeLibero("AS", Arrivi.Count + 1)
				' This overrides the 10010 set above: funnel tapes give 10009, otherwise 10008.
				If pOcad.isFunnelTapes Then
					p.ImgA = 10009
				Else
					p.ImgA = 10008
				End If
				p.Dim1 = pOcad.routeLength
				Arrivi(code) = p

				Return p.Name
			End If
		End If
	End Function
	''' <summary>
	''' Creates one extra point per control and marker pair, named X1, X2 and so on in creation
	''' order, skipping names in use. Courses that repeat the same pair reuse the same point.
	''' </summary>
	Private Function AggiungiPuntiExtra(ByVal controlA As Impex.OcadCourse.Element, ByVal controlTratto As Impex.OcadCourse.Element) As String
		' Example: control 31 after marker 7 gives key "317"; a later course with the same pair
		' gets the same name back.
		Dim code As String = String.Format("{0}{1}", controlA.value, controlTratto.value)
		If PuntiExtra.ContainsKey(code) Then Return PuntiExtra(code).Name

		Dim ex As New DatiPunto
		ex.Name = NomeLibero("X", PuntiExtra.Count + 1)
		ex.Type = TypePunto.Special
		ex.ImgA = 10001

		' Dim1 is set from the marker's routeLength only when the marker's code is found among the
		' controls; otherwise it keeps its default.
		Dim pOcad As OcadControlPoint = GetPunto(String.Format("{0}", controlTratto.value))
		If pOcad IsNot Nothing Then
			ex.Dim1 = pOcad.routeLength
		End If

		PuntiExtra(code) = ex

		Return ex.Name
	End Function

	Private Class Fettuccia
		Public Name As String
		Public SS As New List(Of String)
	End Class

End Class
