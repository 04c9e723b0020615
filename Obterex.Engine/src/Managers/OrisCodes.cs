using ExcelLibrary.BinaryFileFormat;
using ExcelLibrary.CompoundDocumentFormat;
using Obterex.Engine.Helpers;
using System;
using System.Collections.Generic;
using System.IO;
using ExcelLibrary.SpreadSheet;

namespace Obterex.Engine.Managers
{
    public class OrisCode
    {
        public string Name { get; set; }
        public string Descrizione { get; set; }

        public override string ToString()
        {
            return string.Format("{0} ({1})", Name, Descrizione);
        }

        public OrisCode(string name, string descrizione)
        {
            Name = name;
            Descrizione = descrizione;
        }
    }

    public class OrisCodes
    {
        public const string FILE_ORIS_CODES = "ORIS.xls";

        public static OrisCodes Instance = new OrisCodes();

        Dictionary<string, Dictionary<string, string>> Codes = new Dictionary<string, Dictionary<string, string>>();

        public List<OrisCode> GetValues(string key)
        {
            List<OrisCode> lstRis = new List<OrisCode>();
            Dictionary<string, string> dctTmp;
            if (Codes.TryGetValue(key, out dctTmp))
            {
                foreach (string code in dctTmp.Keys)
                {
                    lstRis.Add(new OrisCode(code, dctTmp[code]));
                }
            }

            return lstRis;
        }

        private OrisCodes()
        {
            string file = Path.Combine(MyEngine.Instance.CartellaCfg, FILE_ORIS_CODES);

            Carica(file);
        }

        private void Carica(string file)
        {
            Codes = new Dictionary<string, Dictionary<string, string>>();
            CompoundDocument compoundDocument;
            try
            {
                compoundDocument = CompoundDocument.Open(file);
            }
            catch
            {
                return;
            }

            byte[] workbookStream = compoundDocument.GetStreamData("Workbook");
            if (workbookStream == null)
            {
                return;
            }

            Workbook workbook = null;
            using (MemoryStream workbookMemoryStream = new MemoryStream(workbookStream))
            {
                workbook = WorkbookDecoder.Decode(new MemoryStream(workbookStream));
            }

            if (workbook == null || workbook.Worksheets == null || workbook.Worksheets.Count <= 0)
            {
                return;
            }

            foreach (Worksheet worksheet in workbook.Worksheets)
            {
                Dictionary<string, string> dctTmp = new Dictionary<string, string>();
                Codes[worksheet.Name] = dctTmp;

                for (int i = worksheet.Cells.FirstRowIndex; i <= worksheet.Cells.LastRowIndex; i++)
                {
                    FisoCat categoria = new FisoCat();
                    Row row = worksheet.Cells.GetRow(i);
                    string code = row.GetCell(0).StringValue;
                    string descrizione = row.GetCell(1).StringValue;
                    dctTmp[code] = descrizione;
                }
            }

            compoundDocument.Close();
        }
    }
}
