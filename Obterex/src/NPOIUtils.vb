Imports System.IO
Imports ExcelLibrary.SpreadSheet
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

''' <summary>
''' Writes an ExcelLibrary sheet built by ExpXls to a file through the ExcelLibrary writer: an .xlsx
''' workbook when the file name ends so, else a binary .xls one.
''' </summary>
Public Module NPOIUtils

    Public Sub ConvertXLS(foglio As Worksheet, file As String)
        Dim book As New Workbook()
        book.Worksheets.Add(foglio)
        book.Save(file, If(Path.GetExtension(file).ToLower = ".xlsx", New XSSFWorkbook(), CType(New HSSFWorkbook(), IWorkbook)))
    End Sub

End Module
