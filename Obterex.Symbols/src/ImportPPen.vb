''' <summary>
''' Imports a loaded PPenFile into an Engine.Dati.FileSymbols. Courses become DatiPercorsoLista
''' entries that hold point codes. Each control point becomes a DatiPunto whose type, default name,
''' size fields and column images come from its descriptions. Importa runs the whole import: it
''' optionally clears the target after asking the user, then calls GetIdImmagine for every
''' description icon. GetIdImmagine routes a dotted code by its prefix to one of the
''' GetImmagineColonna tables, or splits it into two numbers for GetImmagineColonnaOcad2018, and
''' each table returns an integer image id. The single shared Instance keeps its dictionaries
''' between calls, so Importa clears them first.
''' </summary>
Public Class ImportPPen
    ''' <summary>
    ''' Cambi, PuntiExtra and Arrivi are cleared when Importa starts, and their Values are appended
    ''' to symFile.Points after all regular points. As fields of the shared Instance, they keep
    ''' their contents between calls until that clearing.
    ''' </summary>
    Private Cambi As New Dictionary(Of TypeIstruzioniSpeciali, Engine.Dati.DatiPunto)
    Private PuntiExtra As New Dictionary(Of String, Engine.Dati.DatiPunto)
    Private ControlPoints As List(Of Impex.OcadControlPoint)
    Private Arrivi As New Dictionary(Of String, Engine.Dati.DatiPunto)

    ''' <summary>
    ''' This is the only instance. The constructor is Private, so callers outside the class reach
    ''' the importer through this field and all share its dictionaries.
    ''' </summary>
    Public Shared ReadOnly Instance As New ImportPPen

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Fills symFile from the file at path file. The steps run in a fixed order: the target is
    ''' optionally cleared, the file is loaded, courses are added, then one DatiPunto per loaded
    ''' point, then the three dictionaries' values, and last any collected warnings are shown in a
    ''' FrmLog dialog. Everything is appended, so answering No to the prompt merges the import with
    ''' what symFile already holds.
    ''' </summary>
    Public Sub Importa(symFile As Engine.Dati.FileSymbols, file As String)
        ' Clearing first keeps entries from a previous call on the shared Instance out of this
        ' import.
        Cambi.Clear()
        Arrivi.Clear()
        PuntiExtra.Clear()
        Dim arriviSbagliati As Boolean = False

        ' The prompt appears only when the target already holds points, courses or classes; an
        ' empty target is filled without asking. The clearing happens before Load, so if the file
        ' then fails to load the lists stay emptied.
        If symFile.Points.Count > 0 OrElse symFile.Courses.Count > 0 OrElse symFile.Classes.Count > 0 Then
            If MessageBox.Show("Cancellare i dati già inseriti?", "Importa", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                symFile.Points.Clear()
                symFile.Classes.Clear()
                symFile.Courses.Clear()
            End If
        End If
        Dim ppen As New Impex.PPenFile
        Try
            ppen.Load(file)

            'PERCORSOLISTA
            For Each iCourse In ppen.Courses
                ' A course keeps only its name and the codes of its points in loaded order. It
                ' refers to points by code rather than holding DatiPunto objects, and a code
                ' repeated in a course is added each time.
                Dim percorso As New Engine.Dati.DatiPercorsoLista
                percorso.Name = iCourse.Name

                For Each pnt In iCourse.Points
                    percorso.Points.Add(pnt.Code)
                Next
                symFile.Courses.Add(percorso)
            Next

            'PUNTI
            For Each iPnt In ppen.Points.Values
                Dim nPunto As New Engine.Dati.DatiPunto
                nPunto.Code = iPnt.Code
                ' Name starts as the code, so the default names below (START, FINISH and the rest)
                ' apply only when the code is Nothing or empty.
                nPunto.Name = iPnt.Code
                ' Each description fills the image slot of its column through GetIdImmagine. When
                ' two descriptions name the same column, the later one overwrites the earlier.
                ' Column values other than B to H are skipped.
                For Each iFig In iPnt.Descriptions

                    Select Case iFig.Column

                        Case Impex.PPenDescription.PPControlDescriptionColumn.ColumnB
                            ' GetIdImmagine returns 0 for an empty icon, so the slot is set to 0
                            ' rather than left unchanged.
                            nPunto.ImgB = GetIdImmagine(iFig.Icon)
                        Case Impex.PPenDescription.PPControlDescriptionColumn.ColumnC
                            nPunto.ImgC = GetIdImmagine(iFig.Icon)
                        Case Impex.PPenDescription.PPControlDescriptionColumn.ColumnD
                            nPunto.ImgD = GetIdImmagine(iFig.Icon)

                        Case Impex.PPenDescription.PPControlDescriptionColumn.ColumnE
                            nPunto.ImgE = GetIdImmagine(iFig.Icon)

                        Case Impex.PPenDescription.PPControlDescriptionColumn.ColumnF
                            ' Column F also carries the size text, which is parsed after its image
                            ' is set.
                            nPunto.ImgF = GetIdImmagine(iFig.Icon)
                            ' Size text picks the dimension type by the first separator found, in
                            ' the order x, / and |. For example, "6x4" gives a Dimensione with Dim1
                            ' "6" and Dim2 "4", "5/2" gives an AltezzaPendio, and "3|5" gives a
                            ' AltezzaDueOggetti. Parts after the second are ignored, so "2x3x4" keeps
                            ' only "2" and "3".
                            Dim s = iFig.Size
                            ' An empty or missing size leaves Dimension, Dim1 and Dim2 as they
                            ' were.
                            If Not String.IsNullOrEmpty(s) Then
                                ' The separator match is case-sensitive, so "6X4" has no "x" and
                                ' ends in the Altezza branch with Dim1 "6X4".
                                If s.Contains("x") Then
                                    Dim sSplit() = s.Split("x")
                                    If sSplit IsNot Nothing AndAlso sSplit.Length >= 2 Then
                                        nPunto.Dimension = Engine.Enums.TypeDimensioni.Dimensione
                                        nPunto.Dim1 = sSplit(0)
                                        nPunto.Dim2 = sSplit(1)
                                    End If
                                ElseIf s.Contains("/") Then
                                    Dim sSplit() = s.Split("/")
                                    If sSplit IsNot Nothing AndAlso sSplit.Length >= 2 Then
                                        nPunto.Dimension = Engine.Enums.TypeDimensioni.AltezzaPendio
                                        nPunto.Dim1 = sSplit(0)
                                        nPunto.Dim2 = sSplit(1)
                                    End If
                                ElseIf s.Contains("|") Then
                                    Dim sSplit() = s.Split("|")
                                    If sSplit IsNot Nothing AndAlso sSplit.Length >= 2 Then
                                        nPunto.Dimension = Engine.Enums.TypeDimensioni.AltezzaDueOggetti
                                        nPunto.Dim1 = sSplit(0)
                                        nPunto.Dim2 = sSplit(1)
                                    End If
                                Else
                                    ' Text with none of the three separators becomes a single
                                    ' height: "3" gives Altezza with Dim1 "3". Dim2 is not touched
                                    ' in this branch.
                                    nPunto.Dimension = Engine.Enums.TypeDimensioni.Altezza
                                    nPunto.Dim1 = s
                                End If
                            End If
                        Case Impex.PPenDescription.PPControlDescriptionColumn.ColumnG
                            nPunto.ImgG = GetIdImmagine(iFig.Icon)
                        Case Impex.PPenDescription.PPControlDescriptionColumn.ColumnH
                            nPunto.ImgH = GetIdImmagine(iFig.Icon)
                    End Select
                Next

                ' A Type value not listed here leaves nPunto.Type as the new DatiPunto set it.
                Select Case iPnt.Type
                    Case Impex.PPenPoint.PPControlPointType.Start
                        nPunto.Type = Engine.Enums.TypePunto.Start
                        If String.IsNullOrEmpty(nPunto.Name) Then nPunto.Name = "START"
                    Case Impex.PPenPoint.PPControlPointType.Point
                        nPunto.Type = Engine.Enums.TypePunto.Normal
                    Case Impex.PPenPoint.PPControlPointType.Finish
                        nPunto.Type = Engine.Enums.TypePunto.Finish
                        ' Only the exact codes "14.1", "14.2" and "14.3" give a finish an ImgA
                        ' value; any other finish code leaves ImgA unchanged.
                        If iPnt.Code = "14.1" Then
                            nPunto.ImgA = 10008
                        ElseIf iPnt.Code = "14.2" Then
                            nPunto.ImgA = 10009
                        ElseIf iPnt.Code = "14.3" Then
                            nPunto.ImgA = 10010
                        End If
                        If String.IsNullOrEmpty(nPunto.Name) Then nPunto.Name = "FINISH"
                    ' Crossing point, map exchange and map issue all become Special. Only map
                    ' exchange gets an ImgA symbol, so after import the three differ only by that
                    ' and by their default names.
                    Case Impex.PPenPoint.PPControlPointType.CrossingPoint
                        nPunto.Type = Engine.Enums.TypePunto.Special
                        If String.IsNullOrEmpty(nPunto.Name) Then nPunto.Name = "CROSSING"
                    Case Impex.PPenPoint.PPControlPointType.MapExchange
                        nPunto.Type = Engine.Enums.TypePunto.Special
                        nPunto.ImgA = 10006
                        If String.IsNullOrEmpty(nPunto.Name) Then nPunto.Name = "MAPEX"
                    Case Impex.PPenPoint.PPControlPointType.MapIssue
                        nPunto.Type = Engine.Enums.TypePunto.Special
                        If String.IsNullOrEmpty(nPunto.Name) Then nPunto.Name = "MAPISSUE"
                End Select


                symFile.Points.Add(nPunto)
            Next

            'PUNTI SPECIALI
            symFile.Points.AddRange(Cambi.Values)
            ' These follow the regular points and the Cambi values added just before, with
            ' PuntiExtra ahead of Arrivi. Each dictionary contributes its values in its own
            ' enumeration order.
            symFile.Points.AddRange(PuntiExtra.Values)
            symFile.Points.AddRange(Arrivi.Values)
            Dim iErrori As New List(Of Engine.Dati.DatiErrore)

            ' arriviSbagliati adds a warning to iErrori. FrmLog is shown modally only when at
            ' least one entry was collected, so an import with no entries shows no dialog.
            If arriviSbagliati Then iErrori.Add(New Engine.Dati.DatiErrore(Engine.Enums.TypeErrore.Warning, "Le varianti non sono state importate."))
            If iErrori.Count > 0 Then
                Dim fErrori As New FrmLog(iErrori)
                fErrori.ShowDialog()
            Else

            End If

        Catch ex As Exception
            ' Rethrows to the caller, so items already added to symFile before the failure stay in
            ' it and no log dialog is shown.
            Throw ex
        Finally

        End Try

    End Sub


    ''' <summary>
    ''' Maps a description icon code to an image id, and an empty or Nothing code gives 0. A code
    ''' with a listed prefix ("0." to "8.", "10.", "11." or "12.") goes to the matching table, which
    ''' needs an exact match. Any other text is split at its dots, and its first two parts,
    ''' converted by Evnovo.Utils.Instance.ConvertTo, become t1 and t2 for
    ''' GetImmagineColonnaOcad2018. For example, "9.1" has no prefix test, so it takes the split
    ''' path.
    ''' </summary>
    Private Function GetIdImmagine(text As String) As Integer
        If String.IsNullOrEmpty(text) Then Return 0
        If text.StartsWith("0.") Then Return GetImmagineColonnaC(text)

        ' The prefixes include the dot, so "10.1", "11.3N" and "12.2" never match "1." and reach
        ' their own tests below whatever the order.
        If text.StartsWith("1.") Then Return GetImmagineColonnaD1(text)
        If text.StartsWith("2.") Then Return GetImmagineColonnaD2(text)
        If text.StartsWith("3.") Then Return GetImmagineColonnaD3(text)
        If text.StartsWith("4.") Then Return GetImmagineColonnaD4(text)
        If text.StartsWith("5.") Then Return GetImmagineColonnaD5(text)
        If text.StartsWith("6.") Then Return GetImmagineColonnaD6(text)
        If text.StartsWith("7.") Then Return GetImmagineColonnaD7(text)
        ' The "8." prefix is routed to the column E table. No prefix test exists for "9.", so such
        ' codes take the split path below.
        If text.StartsWith("8.") Then Return GetImmagineColonnaE(text)
        If text.StartsWith("10.") Then Return GetImmagineColonnaF(text)
        If text.StartsWith("11.") Then Return GetImmagineColonnaG(text)
        If text.StartsWith("12.") Then Return GetImmagineColonnaH(text)
        ' Splits on every dot: "222.5" yields the parts "222" and "5", and any third part is
        ' ignored.
        Dim sSplit() = text.Split(".")
        ' Text with no dot, such as "abc", yields a single part and returns 0 without a table
        ' lookup.
        If sSplit Is Nothing OrElse sSplit.Length < 2 Then Return 0
        Return GetImmagineColonnaOcad2018(Evnovo.Utils.Instance.ConvertTo(sSplit(0)), Evnovo.Utils.Instance.ConvertTo(sSplit(1)))


    End Function

    ''' <summary>
    ''' Matches the exact "0." codes, directional suffix included. Any other text with that prefix,
    ''' such as "0.1n" or "0.6", matches no case. With no Return after the Select, the function then
    ''' yields 0, the Integer default, while the other tables end with Return 1003.
    ''' </summary>
    Private Function GetImmagineColonnaC(text As String) As Integer
        Select Case text
            Case "0.1N"
                Return 1012

            Case "0.1E"
                Return 1011

            Case "0.1W"
                Return 1015

            Case "0.1S"
                Return 1016

            Case "0.2NE"
                Return 1023

            Case "0.2SE"
                Return 1027

            Case "0.2SW"
                Return 1028

            Case "0.2NW"
                Return 1024

            Case "0.3"
                Return 1030

            Case "0.4"
                Return 1040

            Case "0.5"
                Return 1050
        End Select
    End Function

    ''' <summary>
    ''' Exact-match table for "1." codes. An unlisted one such as "1.17" gets 1003, the fallback
    ''' that every table below also ends with.
    ''' </summary>
    Private Function GetImmagineColonnaD1(text As String) As Integer
        Select Case text
            Case "1.1"
                Return 104
            Case "1.2"
                Return 105
            Case "1.3"
                Return 107
            Case "1.4"
                Return 101
            Case "1.5"
                Return 102
            Case "1.6"
                Return 103
            Case "1.7"
                Return 108
            Case "1.8"
                Return 109
            Case "1.9"
                Return 110
            Case "1.10"
                Return 111
            Case "1.11"
                Return 112
            Case "1.12"
                Return 113
            Case "1.13"
                Return 114
            Case "1.14"
                Return 115
            Case "1.15"
                Return 116
            Case "1.16"
                Return 117
        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' Results do not follow the code order: "2.2" gives 210 while "2.8" gives 202.
    ''' </summary>
    Private Function GetImmagineColonnaD2(text As String) As Integer
        Select Case text
            Case "2.1"
                Return 201
            Case "2.2"
                Return 210
            Case "2.3"
                Return 203
            Case "2.4"
                Return 204
            Case "2.5"
                Return 205
            Case "2.6"
                Return 209
            Case "2.7"
                Return 206
            Case "2.8"
                Return 202
            Case "2.9"
                Return 208
        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' Results do not follow the code order here either: "3.6" gives 311 and "3.7" gives 306. An
    ''' unlisted code such as "3.12" gives 1003.
    ''' </summary>
    Private Function GetImmagineColonnaD3(text As String) As Integer
        Select Case text
            Case "3.1"
                Return 301
            Case "3.2"
                Return 302
            Case "3.3"
                Return 303
            Case "3.4"
                Return 304
            Case "3.5"
                Return 305
            Case "3.6"
                Return 311
            Case "3.7"
                Return 306
            Case "3.8"
                Return 308
            Case "3.9"
                Return 309
            Case "3.10"
                Return 310
            Case "3.11"
                Return 313

        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' Covers "4.1" to "4.10"; "4.11" or any other unlisted text falls back to 1003.
    ''' </summary>
    Private Function GetImmagineColonnaD4(text As String) As Integer
        Select Case text
            Case "4.1"
                Return 401
            Case "4.2"
                Return 402
            Case "4.3"
                Return 403
            Case "4.4"
                Return 404
            Case "4.5"
                Return 405
            Case "4.6"
                Return 409
            Case "4.7"
                Return 407
            Case "4.8"
                Return 413
            Case "4.9"
                Return 414
            Case "4.10"
                Return 412
        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' "5.21" and "5.22" are not listed, so they return 1003 like any other unlisted "5." code.
    ''' </summary>
    Private Function GetImmagineColonnaD5(text As String) As Integer
        Select Case text

            Case "5.1"
                Return 501
            Case "5.2"
                Return 502
            Case "5.3"
                Return 503
            Case "5.4"
                Return 506
            Case "5.5"
                Return 510
            Case "5.6"
                Return 511
            Case "5.7"
                Return 512
            Case "5.8"
                Return 504
            Case "5.9"
                Return 505
            Case "5.10"
                Return 513
            Case "5.11"
                Return 507
            Case "5.12"
                Return 514
            Case "5.13"
                Return 508
            Case "5.14"
                Return 515
            Case "5.15"
                Return 509
            Case "5.16"
                Return 519
            Case "5.17"
                Return 516
            Case "5.18"
                Return 517
            Case "5.19"
                Return 520
            Case "5.20"
                Return 521
            Case "5.23"
                Return 522
            Case "5.24"
                Return 518
        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' Only "6.1" and "6.2" map to images. Their ids 611 and 612 are also what
    ''' GetImmagineColonnaOcad2018 returns for 263 and 264.
    ''' </summary>
    Private Function GetImmagineColonnaD6(text As String) As Integer
        Select Case text
            Case "6.1"
                Return 611
            Case "6.2"
                Return 612
        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' The Select has no cases, so every "7." code returns 1003.
    ''' </summary>
    Private Function GetImmagineColonnaD7(text As String) As Integer
        Select Case text

        End Select
        Return 1003
    End Function


    ''' <summary>
    ''' Serves the "8." prefix. "8.1" gives 715, the same id GetImmagineColonnaOcad2018 returns for
    ''' 405 with t2 1, while "8.2" to "8.11" give 705 to 714 in step.
    ''' </summary>
    Private Function GetImmagineColonnaE(text As String) As Integer
        Select Case text
            Case "8.1"
                Return 715
            Case "8.2"
                Return 705
            Case "8.3"
                Return 706
            Case "8.4"
                Return 707
            Case "8.5"
                Return 708
            Case "8.6"
                Return 709
            Case "8.7"
                Return 710
            Case "8.8"
                Return 711
            Case "8.9"
                Return 712
            Case "8.10"
                Return 713
            Case "8.11"
                Return 714
        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' Only "10.1" and "10.2" are mapped; they share 701 and 702 with entries 401 and 402 of
    ''' GetImmagineColonnaOcad2018.
    ''' </summary>
    Private Function GetImmagineColonnaF(text As String) As Integer
        Select Case text

            Case "10.1"
                Return 701
            Case "10.2"
                Return 702
        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' Codes "11.1" to "11.6", "11.8" and "11.14" each take one of eight direction suffixes. The
    ''' match is exact and case-sensitive, so a bare "11.1" or "11.1n" returns 1003, and "11.7" is
    ''' not listed. The suffix sets the last digit of the result in a fixed pattern: E 1, N 2, NE 3,
    ''' NW 4, W 5, S 6, SE 7, SW 8. For example, "11.2SW" gives 8028.
    ''' </summary>
    Private Function GetImmagineColonnaG(text As String) As Integer
        Select Case text
            Case "11.1N"
                Return 8012
            Case "11.1W"
                Return 8015
            Case "11.1S"
                Return 8016
            Case "11.1E"
                Return 8011
            Case "11.1NW"
                Return 8014
            Case "11.1SW"
                Return 8018
            Case "11.1SE"
                Return 8017
            Case "11.1NE"
                Return 8013

            Case "11.2N"
                Return 8022
            Case "11.2W"
                Return 8025
            Case "11.2S"
                Return 8026
            Case "11.2E"
                Return 8021
            Case "11.2NW"
                Return 8024
            Case "11.2SW"
                Return 8028
            Case "11.2SE"
                Return 8027
            Case "11.2NE"
                Return 8023

            ' "11.3" uses the 806x ids and "11.4" the 803x ids, so the tens digit of the result
            ' does not follow the code number.
            Case "11.3N"
                Return 8062
            Case "11.3W"
                Return 8065
            Case "11.3S"
                Return 8066
            Case "11.3E"
                Return 8061
            Case "11.3NW"
                Return 8064
            Case "11.3SW"
                Return 8068
            Case "11.3SE"
                Return 8067
            Case "11.3NE"
                Return 8063

            Case "11.4N"
                Return 8032
            Case "11.4W"
                Return 8035
            Case "11.4S"
                Return 8036
            Case "11.4E"
                Return 8031
            Case "11.4NW"
                Return 8034
            Case "11.4SW"
                Return 8038
            Case "11.4SE"
                Return 8037
            Case "11.4NE"
                Return 8033

            Case "11.5N"
                Return 8042
            Case "11.5W"
                Return 8045
            Case "11.5S"
                Return 8046
            Case "11.5E"
                Return 8041
            Case "11.5NW"
                Return 8044
            Case "11.5SW"
                Return 8048
            Case "11.5SE"
                Return 8047
            Case "11.5NE"
                Return 8043

            Case "11.6N"
                Return 8052
            Case "11.6W"
                Return 8055
            Case "11.6S"
                Return 8056
            Case "11.6E"
                Return 8051
            Case "11.6NW"
                Return 8054
            Case "11.6SW"
                Return 8058
            Case "11.6SE"
                Return 8057
            Case "11.6NE"
                Return 8053

            Case "11.8N"
                Return 8102
            Case "11.8W"
                Return 8105
            Case "11.8S"
                Return 8106
            Case "11.8E"
                Return 8101
            Case "11.8NW"
                Return 8104
            Case "11.8SW"
                Return 8108
            Case "11.8SE"
                Return 8107
            Case "11.8NE"
                Return 8103

            ' Codes "11.9" to "11.13" and "11.15" take no suffix; a suffixed form such as "11.9N"
            ' is not listed and returns 1003.
            Case "11.9"
                Return 8072
            Case "11.10"
                Return 8076
            Case "11.11"
                Return 808
            Case "11.12"
                Return 813
            Case "11.13"
                Return 809

            Case "11.14N"
                Return 8092
            Case "11.14W"
                Return 8095
            Case "11.14S"
                Return 8096
            Case "11.14E"
                Return 8091
            Case "11.14NW"
                Return 8094
            Case "11.14SW"
                Return 8098
            Case "11.14SE"
                Return 8097
            Case "11.14NE"
                Return 8093
            Case "11.15"
                Return 811

        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' The ids are rotated against the codes: "12.1" gives 904, and "12.2" to "12.4" give 901 to
    ''' 903.
    ''' </summary>
    Private Function GetImmagineColonnaH(text As String) As Integer
        Select Case text
            Case "12.1"
                Return 904
            Case "12.2"
                Return 901
            Case "12.3"
                Return 902
            Case "12.4"
                Return 903
        End Select
        Return 1003
    End Function

    ''' <summary>
    ''' Looks up an image from the two numbers of a dotted code, t1 before the first dot and t2
    ''' after it. Most t1 values ignore t2. Values 101, 102 and 501 to 509 select by t2, and 222,
    ''' 254 and 405 use it for one alternative. A t2 that an inner Select does not list leaves the
    ''' outer Select without a Return and reaches the final Return 1003; for example, 101 with t2 8
    ''' gives 1003.
    ''' </summary>
    Private Function GetImmagineColonnaOcad2018(t1 As Integer, t2 As Integer) As Integer
        Select Case t1
            ' Entries 0 to 7 give the same ids as the "0.1" and "0.2" directional codes of
            ' GetImmagineColonnaC, in the order N, W, S, E, NW, SW, SE, NE.
            Case 101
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
            ' 102 with t2 0 or 1 matches "0.3" and "0.4", and 103 matches "0.5" whatever its t2.
            Case 102
                Select Case t2
                    Case 0
                        Return 1030
                    Case 1
                        Return 1040
                End Select
            Case 103
                Return 1050
            ' Values 201 to 215 give 101 to 115 in step, and 216 onward restart at 201. These ids
            ' overlap the "1." to "5." tables in a different order: 204 gives 104, the same as
            ' "1.1".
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
                ' 222 gives 208 only when t2 is 5 and 207 otherwise; 254 follows the same pattern
                ' with 511 and 510.
                If t2 = 5 Then Return 208
                Return 207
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
                If t2 = 5 Then Return 511
                Return 510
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

            ' A VB Case does not fall through, so 319, 310, 311 and 316 run their empty branches
            ' and leave the Select. They still end at the final Return 1003, the same result 328
            ' returns directly.
            Case 319
            Case 310
            Case 311
            Case 316
            Case 328
                Return 1003
            Case 401
                Return 701
            Case 402
                Return 702
            Case 405
                ' 405 with t2 1 gives 715, the id "8.1" gets from GetImmagineColonnaE; any other
                ' t2 gives 705.
                If t2 = 1 Then Return 715
                Return 705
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
            ' Entries 501 to 508 use t2 0 to 7 in the same N, W, S, E, NW, SW, SE, NE order as 101
            ' and give the ids of the suffixed "11." codes. 503 gives the 803x ids of "11.4", and
            ' 506 gives the 806x ids of "11.3".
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
            ' 509 accepts t2 0 and 2. The t2 1 branch is empty, so 509 with t2 1 reaches the final
            ' Return 1003 like an unlisted t2.
            Case 509
                Select Case t2
                    Case 0
                        Return 8072
                    Case 1

                    Case 2
                        Return 8076
                End Select
            ' 510 to 512 share 808, 809 and 811 with "11.11", "11.13" and "11.15". 514 gives 812,
            ' which no dotted-code table returns.
            Case 510
                Return 808
            Case 511
                Return 809
            Case 512
                Return 811
            Case 514
                Return 812
            ' 601 to 604 give 901 to 904 in step, unlike the rotated order of GetImmagineColonnaH.
            Case 601
                Return 901
            Case 602
                Return 902
            Case 603
                Return 903
            Case 604
                Return 904

        End Select
        ' This is the fallback for every t1 not listed, for an inner Select that finds no t2, and
        ' for the empty branches above.
        Return 1003
    End Function

End Class
