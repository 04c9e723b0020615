using System.Collections.Generic;
using System.IO;
using ExcelLibrary.BinaryFileFormat;
using ExcelLibrary.CompoundDocumentFormat;
using ExcelLibrary.SpreadSheet;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Engine.Helpers;

namespace Obterex.Engine.Managers
{
    /// <summary>
    /// The federation's (FISO) category names and services. The category short names come from
    /// Cfg/nomifiso2024.xls: one sheet a kind of race, one row a category (after a header row):
    /// short name, name, then any names that also stand for it. The federation's online services
    /// (medical certificates, club logos, athlete photos, flags) are not to be had: the
    /// certificate check answers that the database is not available and nothing is downloaded.
    /// </summary>
    public class FisoWeb
    {
        public static readonly FisoWeb Instance = new FisoWeb();

        private FisoWeb()
        {
        }

        /// <summary>
        /// The federation's categories by kind of race (sheet name), read from the file each time.
        /// </summary>
        public Dictionary<string, List<FisoCat>> GetCategoriaGare()
        {
            Dictionary<string, List<FisoCat>> ret = new Dictionary<string, List<FisoCat>>();
            string file = Path.Combine(MyEngine.Instance.CartellaCfg, "nomifiso2024.xls");
            if (!File.Exists(file)) return ret;
            CompoundDocument doc = CompoundDocument.Open(file);
            byte[] data = doc.GetStreamData("Workbook");
            doc.Close();
            if (data == null) return ret;
            Workbook book = WorkbookDecoder.Decode(new MemoryStream(data));
            foreach (Worksheet sheet in book.Worksheets)
            {
                List<FisoCat> cats = new List<FisoCat>();
                for (int r = sheet.Cells.FirstRowIndex + 1; r <= sheet.Cells.LastRowIndex; r++)
                {
                    Row row = sheet.Cells.GetRow(r);
                    List<string> campi = new List<string>();
                    for (int c = 0; c <= row.LastColIndex; c++) campi.Add(row.GetCell(c).StringValue.Trim());
                    FisoCat cat = new FisoCat();
                    cat.CaricaStringa(string.Join(";", campi.ToArray()));
                    if (!string.IsNullOrEmpty(cat.NomeBreve)) cats.Add(cat);
                }
                ret[sheet.Name] = cats;
            }
            return ret;
        }

        /// <summary>
        /// The federation's short name for the category; its own short name where none fits.
        /// </summary>
        public string GetNomeBreve(ICategoria categoria)
        {
            foreach (List<FisoCat> cats in GetCategoriaGare().Values)
                foreach (FisoCat fc in cats)
                    if (fc.VerficaCompatibilita(categoria.Nome, true)) return fc.NomeBreve;
            return categoria.NomeBreve;
        }

        /// <summary>
        /// One error for each category whose short name is not one of the federation's.
        /// </summary>
        public List<DatiErrore> VerificaNomiBreveCategorieFiso(IEnumerable<ICategoria> categorie)
        {
            List<string> nomi = new List<string>();
            foreach (List<FisoCat> cats in GetCategoriaGare().Values)
                foreach (FisoCat fc in cats) nomi.Add(fc.NomeBreve);
            List<DatiErrore> ret = new List<DatiErrore>();
            foreach (ICategoria cat in categorie)
                if (!nomi.Contains(cat.NomeBreve))
                    ret.Add(new DatiErrore(TypeErrore.Warning, string.Format("Categoria '{0}': nome breve '{1}' non valido.", cat.Nome, cat.NomeBreve)));
            return ret;
        }

        public void CaricaNomiBrevi(IEnumerable<ICategoria> categorie)
        {
            foreach (ICategoria cat in categorie)
                cat.NomeBreve = GetNomeBreve(cat);
        }

        /// <summary>
        /// The federation's certificate database is online only: the answer is always that it is
        /// not available.
        /// </summary>
        public CertificatoStatus VerificaCertificato(string tessera, DatiGara gara, string categoria, string nazione, ref string messaggio)
        {
            messaggio = MyEngine.Instance.LM.T("Database certificati non disponibile.");
            return CertificatoStatus.DataBaseNonDisponibile;
        }

        public void ScaricaLoghi()
        {
        }

        public void ScaricaFoto(DatiGara gara)
        {
        }

        public void ScaricaBandiereEvnovo()
        {
        }
    }
}
