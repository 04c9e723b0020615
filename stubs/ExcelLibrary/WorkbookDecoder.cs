// Stand-in for ExcelLibrary.BinaryFileFormat.WorkbookDecoder (ExcelLibrary is not served):
// decodes a BIFF8 "Workbook" stream into the SpreadSheet model through NPOI's HSSF reader.
using System;
using System.IO;
using ExcelLibrary.SpreadSheet;
using NPOI.HSSF.UserModel;
using NPOI.POIFS.FileSystem;
using NPOI.SS.UserModel;

namespace ExcelLibrary.BinaryFileFormat
{
    public static class WorkbookDecoder
    {
        public static Workbook Decode(Stream stream)
        {
            // HSSF reads a whole compound file, so the workbook stream is put into a new one.
            POIFSFileSystem fs = new POIFSFileSystem();
            fs.CreateDocument(stream, "Workbook");
            HSSFWorkbook src = new HSSFWorkbook(fs);
            Workbook book = new Workbook();
            for (int s = 0; s < src.NumberOfSheets; s++)
            {
                ISheet sheet = src.GetSheetAt(s);
                Worksheet ws = new Worksheet(sheet.SheetName);
                foreach (IRow row in sheet)
                {
                    foreach (ICell cell in row)
                    {
                        object value = GetValue(cell, cell.CellType);
                        if (value != null) ws.Cells[cell.RowIndex, cell.ColumnIndex] = new Cell(value);
                    }
                }
                book.Worksheets.Add(ws);
            }
            return book;
        }

        private static object GetValue(ICell cell, CellType type)
        {
            switch (type)
            {
                case CellType.String: return cell.StringCellValue;
                case CellType.Boolean: return cell.BooleanCellValue;
                case CellType.Numeric:
                    if (DateUtil.IsCellDateFormatted(cell)) return DateTime.FromOADate(cell.NumericCellValue);
                    return cell.NumericCellValue;
                case CellType.Formula: return GetValue(cell, cell.CachedFormulaResultType);
                default: return null;
            }
        }
    }
}
