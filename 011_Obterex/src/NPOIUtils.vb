Imports System.IO
Imports ExcelLibrary.SpreadSheet
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel

''' <summary>
''' Writes an ExcelLibrary sheet built by ExpXls to a file through NPOI: an .xlsx workbook when the
''' file name ends so, else a binary .xls one.
''' </summary>
Public Module NPOIUtils

    Public Sub ConvertXLS(foglio As Worksheet, file As String)
        Dim book As IWorkbook = If(Path.GetExtension(file).ToLower = ".xlsx", New XSSFWorkbook(), CType(New HSSFWorkbook(), IWorkbook))
        Dim sheet = book.CreateSheet(WorkbookUtil.CreateSafeSheetName(foglio.Name))
        Dim stili As New Dictionary(Of String, ICellStyle)
        For Each p In foglio.Cells
            Dim valore = p.Right.Value
            If valore Is Nothing Then Continue For
            Dim riga = If(sheet.GetRow(p.Left.Left), sheet.CreateRow(p.Left.Left))
            Dim cella = riga.CreateCell(p.Left.Right)
            If TypeOf valore Is String Then
                cella.SetCellValue(CStr(valore))
            ElseIf TypeOf valore Is Boolean Then
                cella.SetCellValue(CBool(valore))
            ElseIf TypeOf valore Is Date Then
                cella.SetCellValue(CDate(valore))
            ElseIf TypeOf valore Is IConvertible AndAlso Not TypeOf valore Is Char AndAlso Not TypeOf valore Is [Enum] Then
                cella.SetCellValue(Convert.ToDouble(valore, Globalization.CultureInfo.InvariantCulture))
            Else
                cella.SetCellValue(valore.ToString)
            End If
            Dim formato = If(p.Right.FormatString, If(TypeOf valore Is Date, "dd/mm/yyyy", Nothing))
            If formato Is Nothing Then Continue For
            If Not stili.ContainsKey(formato) Then
                stili(formato) = book.CreateCellStyle()
                stili(formato).DataFormat = book.CreateDataFormat().GetFormat(formato)
            End If
            cella.CellStyle = stili(formato)
        Next
        For c = 0 To foglio.Cells.LastColIndex
            If foglio.Cells.ColumnWidth(c) > 0 Then sheet.SetColumnWidth(c, foglio.Cells.ColumnWidth(c))
        Next
        Using st As New FileStream(file, FileMode.Create, FileAccess.Write)
            book.Write(st)
        End Using
    End Sub

End Module
