' Printing and output-file helpers. The first group works on a VB6-compatible Printer: it counts
' rows, centres text horizontally and truncates text to a width. The second group reports a
' created file, opening it if the options say so, and picks unused names in the temporary folder.
' When a race is loaded and the configuration allows it, the user can name the PDF.
Imports System.Drawing.Printing
Imports System.IO
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Module Exp
    Public Function GetNumeroRighe(ByVal intNumeroPunti As Short) As Short
        ' Ritorna il numero di righe che serve per scrivere intNumeroPunti
        Dim intRighe As Short = 1
        ' The count grows by one and one row is added per multiple of ten below it: 9 points gives
        ' 1 row, 10 gives 2 and 20 gives 3.
        intNumeroPunti = intNumeroPunti + 1

        For iteStep As Integer = 10 To intNumeroPunti - 1 Step 10
            intRighe = intRighe + 1
        Next

        Return intRighe
    End Function

    Public Sub StampaRigaCentro(ByVal Prn As Printer, ByRef StrTemp As String, ByRef intStart As Short, ByRef intLunghezza As Short)
        Prn.CurrentX = StartPosition(Prn, StrTemp, intStart, intLunghezza)
        Prn.Print(StrTemp)
    End Sub

    Public Function StartPosition(ByVal Prn As Printer, ByRef StrTemp As String, ByRef intStart As Short, ByRef intLunghezza As Short) As Short
        ' Int floors half the leftover width. With a width of 1000 and text 400 wide, the offset
        ' is 300. Text wider than the width gives a negative offset.
        Dim intDifferenza As Short = Int((intLunghezza - Prn.TextWidth(StrTemp)) / 2)

        Return intStart + intDifferenza
    End Function

    Public Sub StampaRigaCentroSingle(ByVal Prn As Printer, ByRef StrTemp As String, ByRef intStart As Single, ByRef intLunghezza As Short)
        Prn.CurrentX = StartPositionSingle(Prn, StrTemp, intStart, intLunghezza)
        Prn.Print(StrTemp)
    End Sub

    Public Function StartPositionSingle(ByVal Prn As Printer, ByRef StrTemp As String, ByRef intStart As Single, ByRef intLunghezza As Short) As Single
        Dim intDifferenza As Single = (intLunghezza - Prn.TextWidth(StrTemp)) / 2

        Return intStart + intDifferenza
    End Function

    Public Function TroncaStringa(ByVal Prn As Printer, ByRef StrTemp As String, ByRef intLunghezza As Short) As String
        Dim intLenghtStringa As Short = Len(StrTemp)

        ' Characters are dropped from the end until the remaining prefix is strictly narrower than
        ' intLunghezza. A string that already fits is returned whole.
        If Prn.TextWidth(Microsoft.VisualBasic.Left(StrTemp, intLenghtStringa)) >= intLunghezza Then
            Do While Prn.TextWidth(Microsoft.VisualBasic.Left(StrTemp, intLenghtStringa)) >= intLunghezza
                intLenghtStringa = intLenghtStringa - 1
            Loop
        End If

        Return Microsoft.VisualBasic.Left(StrTemp, intLenghtStringa)
    End Function

    Public Sub MsgFileCreato(ByRef strPathFile As String, Optional ByRef StrNomeFile As String = "")
        ' StrNomeFile is ByRef, so an empty caller variable receives the file name.
        If StrNomeFile = "" Then
            StrNomeFile = System.IO.Path.GetFileName(strPathFile)
        End If
        MsgBox(Module1.LM.T("File '{0}' creato.", StrNomeFile), MsgBoxStyle.Information, "Obterex")
        If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(strPathFile)
    End Sub

    Public Function GetFreeFile(ByRef prefix As String, ByRef estensione As String) As String
        Dim res As String
        Dim cnt As Short = 1
        Do
            ' The counter starts at 1, so prefix Stampa with pdf first tries Stampa1.pdf.
            res = Path.Combine(Obterex.Engine.Utils.Instance.GetTempPath(), String.Format("{0}{1}.{2}", prefix, cnt, estensione))
            cnt += 1
        Loop Until Not FileEsiste(res)
        Return res
    End Function

    Public Function GetFreeFileOris(Optional reportType As String = "") As String
        Dim prefix As String = "Stampa"
        Dim estensione As String = "pdf"
        ' A cancelled dialog falls through to the generic Stampa name.
        If Not MyEngine.Instance.Gara Is Nothing AndAlso Prints.IOC.Instance.Config.PrintNameFile Then
            Using frm As New frmStampaOrisNomeFile(reportType)
            If frm.ShowDialog() = DialogResult.OK Then
                Dim res As String
                Dim cnt As Short = 1
                Do
                    res = Path.Combine(Obterex.Engine.Utils.Instance.GetTempPath(), String.Format("{0}.#{1}.{2}", frm.Text, cnt, estensione))
                    ' A same-named file is deleted so the #1 name can be reused. If deletion
                    ' fails, the loop moves on to #2.
                    If File.Exists(res) Then
                        Try
                            File.Delete(res)
                        Catch ex As Exception
                            ' Se qualcuno ha già il file aperto non importa: lo cancelleremo automaticamente al prossimo giro
                        End Try
                    End If
                    cnt += 1
                Loop Until Not FileEsiste(res)
                Return res
            End If
            End Using
        End If
        Return GetFreeFile(prefix, estensione)
    End Function

End Module
