using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Obterex.Engine;
using Obterex.Engine.Dati;

namespace Obterex.Impex
{
    /// <summary>
    /// Punching status for the TV graphics: a text file rewritten at each export, one
    /// competitor a line with the two-letter status (CL, PE, PM, NP...).
    /// </summary>
    public class TVGExport
    {
        public static TVGExport Instance = new TVGExport();

        private TVGExport()
        {
        }

        /// <summary>
        /// "bib;card;surname;name;class;status", by bib.
        /// </summary>
        public void ExportPunchingStatus(string file, DatiGara gara)
        {
            List<string> lines = new List<string>();
            foreach (DatiAtleta a in gara.Atleti.Values.OrderBy(x => x.Pettorale))
                lines.Add(string.Format("{0};{1};{2};{3};{4};{5}", a.Pettorale, a.CalleRo, a.Cognome, a.Nome, a.Categoria, Utils.Instance.GetSituazioneString(a.Situazione)));
            File.WriteAllLines(file, lines, new UTF8Encoding(false));
        }

        /// <summary>
        /// "team bib;leg;bib;surname;name;class;status", by team bib and leg.
        /// </summary>
        public void ExportPunchingStatusRelay(string file, DatiGara gara)
        {
            List<string> lines = new List<string>();
            foreach (DatiStaffetta s in gara.Staffette.Values.OrderBy(x => x.Pettorale))
                foreach (DatiAtleta a in s.GetAtleti().OrderBy(x => x.Frazione))
                    lines.Add(string.Format("{0};{1};{2};{3};{4};{5};{6}", s.Pettorale, a.Frazione, a.Pettorale, a.Cognome, a.Nome, a.Categoria, Utils.Instance.GetSituazioneString(a.Situazione)));
            File.WriteAllLines(file, lines, new UTF8Encoding(false));
        }
    }
}
