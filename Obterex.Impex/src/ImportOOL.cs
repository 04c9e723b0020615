/*
 * Builds an OOLEvent from either an XML export or a binary XLS sheet, reached through the shared
 * Instance. The XML path maps each element list into id-keyed dictionaries on the event. The XLS
 * path reads a header row to locate stage and custom-field columns, then reads one entrant per
 * row, creating numeric ids for clubs, classes and custom fields from their text. Problems surface
 * as an exception from loading, as an ErrorMessage, or as an event left partly empty.
 */
using Obterex.Engine.Dati;
using System;
using System.Collections.Generic;
using System.Xml;

namespace Obterex.Impex
{
    public class ImportOOL : ImportBase
    {
        /// <summary>
        /// Single shared importer; the private constructor below keeps callers from creating
        /// others.
        /// </summary>
        public static ImportOOL Instance = new ImportOOL();

        private ImportOOL() { }

        public OOLEvent Import(string file, DatiGara gara)
        {
            OOLEvent data = new OOLEvent();
            XmlDocument doc = new XmlDocument();
            try
            {
                doc.Load(file);
            }
            catch
            {
                throw;
            }

            XmlNode root = doc.SelectSingleNode("document");

            // An error element ends the import early, so the returned event carries only the
            // message, with no competition data, classes or entries.
            XmlNode error = root.SelectSingleNode("error/message");
            if (error != null)
            {
                data.ErrorMessage = error.InnerText;
                return data;
            }

            XmlNode version = root.SelectSingleNode("version");
            if (version != null)            
                data.Version = version.InnerText;

            data.CompetitionData = new OOLCompetitionData(root.SelectSingleNode("competitionData"));
            
            // Each collection is keyed by the parsed Id, so a repeated id keeps the later element;
            // entries, by contrast, are appended in document order.
            foreach (XmlNode nodo in root.SelectNodes("customFields/customField"))
            {
                var cf = new OOLCustomField(nodo);
                data.CustomFields[cf.Id] = cf;
            }

            foreach (XmlNode nodo in root.SelectNodes("classes/class"))
            {
                var cl = new OOLClass(nodo);
                data.Classes[cl.Id] = cl;
            }

            foreach (XmlNode nodo in root.SelectNodes("countries/country"))
            {
                var cou = new OOLCountry(nodo);
                data.Countries[cou.Id] = cou;
            }

            foreach (XmlNode nodo in root.SelectNodes("clubs/club"))
            {
                var cl = new OOLClub(nodo);
                data.Clubs[cl.Id] = cl;
            }

            foreach (XmlNode nodo in root.SelectNodes("entries/entry"))
            {
                var en = new OOLEntry(nodo);
                data.Entries.Add(en);
            }
            
            return data;
        }

        public OOLEvent ImportXLS(string file, DatiGara gara)
        {
            OOLEvent data = new OOLEvent();
            // LoadXLS returns silently when the file cannot be opened or holds no workbook or
            // worksheet, so the caller then gets an empty event without an ErrorMessage; only a
            // missing header row sets one.
            LoadXLS(file, data);
            return data;
        }

        private void LoadXLS(string file, OOLEvent data)
        {
            ExcelLibrary.CompoundDocumentFormat.CompoundDocument compound;

            try
            {
                compound = ExcelLibrary.CompoundDocumentFormat.CompoundDocument.Open(file);
            }
            catch
            {
                return;
            }

            // Read the workbook.
            byte[] workbookData = compound.GetStreamData("Workbook");

            if (workbookData == null)
                return;

            ExcelLibrary.SpreadSheet.Workbook workbook = null;
            using (System.IO.MemoryStream stream = new System.IO.MemoryStream(workbookData))
                workbook = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(new System.IO.MemoryStream(workbookData));

            if (workbook == null || workbook.Worksheets == null || workbook.Worksheets.Count <= 0)
                return;

            // Take the first worksheet.
            ExcelLibrary.SpreadSheet.Worksheet worksheet = workbook.Worksheets[0];
            if (worksheet == null)
                return;

            List<string> columns = new List<string>();
            ExcelLibrary.SpreadSheet.Row row = worksheet.Cells.GetRow(worksheet.Cells.FirstRowIndex);
            if (row == null)
            {
                data.ErrorMessage = "Missing Headers";
                return;
            }
            // Columns 0 to 4 are fixed: first name, last name, chip, club and class. From column 5
            // on, headers that convert to a non-negative number count as stages until the first
            // one that does not. Example: headers "1", "2", "Nat" at columns 5, 6 and 7 give
            // numStage 2, so column 7 holds the national id and custom fields start at column 8.
            int numStage = 0;
            bool fStage = false;
            for (int index = 0; index < row.LastColIndex; index++)
            {
                columns.Add(row.GetCell(index).ToString());
                if (!fStage && index > 4)
                {
                    if (Evnovo.Utils.Instance.ConvertTo(columns[index], -1) < 0)
                        fStage = true;
                    else
                        numStage++;
                }
            }
            // Clubs and classes get ids by pre-incrementing these counters, so the first class is
            // 101 and the first club 1001; custom fields take 2000 plus their column index.
            int idCounter = 100;
            int idCounterC = 1000;
            int idCounterCF = 2000;
            Dictionary<string, int> idT = new Dictionary<string, int>();
            Dictionary<string, int> idC = new Dictionary<string, int>();
            Dictionary<string, int> idCF = new Dictionary<string, int>();
            // Column 8 becomes custom field 2008, the same key each entry uses below; if two
            // headers share a name, only the later column's id is kept.
            for (int i = 6 + numStage; i < row.LastColIndex; i++)
                idCF[columns[i]] = idCounterCF + i;
            data.CompetitionData = new OOLCompetitionData();
            data.CompetitionData.Stages = numStage;
            // Every row after the header becomes one OOLEntry.
            for (int i = worksheet.Cells.FirstRowIndex + 1; i <= worksheet.Cells.LastRowIndex; i++)
            {
                OOLEntry entry = new OOLEntry();
                row = worksheet.Cells.GetRow(i);
                entry.FirstName = row.GetCell(0).ToString();
                entry.LastName = row.GetCell(1).ToString();
                // A chip cell that does not convert yields 0.
                entry.ChipNumber = Evnovo.Utils.Instance.ConvertTo(row.GetCell(2).ToString(), 0);

                string strClub = row.GetCell(3).ToString();
                int _idC;
                // The same club text maps to the id handed out on its first appearance in this
                // sheet.
                if (idC.TryGetValue(strClub, out _idC))
                    entry.ClubId = _idC;
                else
                {
                    ++idCounterC;
                    entry.ClubId = idCounterC;
                    idC[strClub] = idCounterC;
                }

                string strClass = row.GetCell(4).ToString();
                int _idT;
                if (idT.TryGetValue(strClass, out _idT))
                    entry.ClassId = _idT;
                else
                {
                    ++idCounter;
                    entry.ClassId = idCounter;
                    idT[strClass] = idCounter;
                }
                for (int j = 0; j < numStage; j++)
                {
                    // Only the text Checked, in any case, marks the entrant as taking part in this
                    // stage.
                    if (row.GetCell(5 + j).ToString().Equals("Checked", StringComparison.InvariantCultureIgnoreCase))
                        entry.Entries.Add(true);
                    else
                        entry.Entries.Add(false);
                }
                entry.NationalId = row.GetCell(5 + numStage).ToString();
                for (int j = 6 + numStage; j < row.LastColIndex; j++)
                {
                    string strCF = row.GetCell(j).ToString();
                    // Checkbox values become 1 or 0 here, compared with exact case, unlike the
                    // stage check; any other text is stored unchanged.
                    if (strCF == "Checked")
                        strCF = "1";
                    else if (strCF == "Unchecked")
                        strCF = "0";
                    else if (strCF == "?")
                        strCF = "0";

                    entry.CustomFields.Add(idCounterCF + j, strCF);
                }
                data.Entries.Add(entry);
            }

            // Every generated club points to this single country with id 1.
            data.Countries[1] = new OOLCountry { Id = 1, ShortName = "ITA" };
            foreach (string key in idC.Keys)
            {
                OOLClub club = new OOLClub();
                club.Id = idC[key];
                club.CountryId = 1;
                club.Name = key;
                club.ShortName = key;
                data.Clubs[club.Id] = club;
            }
            foreach (string key in idT.Keys)
            {
                OOLClass cl = new OOLClass();
                cl.Id = idT[key];
                cl.Name = key;
                data.Classes[cl.Id] = cl;
            }
            foreach (string key in idCF.Keys)
            {
                OOLCustomField icf = new OOLCustomField();
                icf.Id = idCF[key];
                icf.Name = key;
                data.CustomFields[icf.Id] = icf;
            }
            compound.Close();
        }
    }
}
