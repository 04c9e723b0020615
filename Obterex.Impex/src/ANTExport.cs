using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Obterex.Engine;
using Obterex.Engine.Dati;

namespace Obterex.Impex
{
    /// <summary>
    /// Files for the ANT Trail-O answer app: its configuration (.ini) with the event, the web
    /// addresses and the course controls, and the start list. The writers are flushed but left
    /// open for the caller.
    /// </summary>
    public class ANTExport
    {
        public static ANTExport Instance = new ANTExport();

        private ANTExport()
        {
        }

        public void ExportINI(string file, DatiGara gara, DatiANT ant, DatiPercorso percorso)
        {
            using (StreamWriter writer = new StreamWriter(file, false, new UTF8Encoding(false)))
                ExportINI(writer, gara, ant, percorso);
        }

        /// <summary>
        /// [Event], [Urls] with the addresses in use, [Course] with one "n=name;timed;answers"
        /// line per control (n counts from 1, as in the answers that come back; answers are the
        /// letters allowed, Z included), and [StartList] when the full list goes in the file.
        /// </summary>
        public void ExportINI(StreamWriter writer, DatiGara gara, DatiANT ant, DatiPercorso percorso)
        {
            writer.WriteLine("[Event]");
            writer.WriteLine("Id={0}", ant.EventId);
            writer.WriteLine("Name={0}", string.IsNullOrEmpty(ant.EventDescription) ? gara.DescrizioneGara : ant.EventDescription);
            writer.WriteLine("Date={0}", gara.DataGara.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture));
            writer.WriteLine("Start={0}", Utils.Instance.TsToString(gara.TempoPartenza + gara.GetTempoSfasamento()));
            writer.WriteLine("[Urls]");
            if (ant.ExportIniFile) writer.WriteLine("Ini={0}", ant.IniFileUrl);
            if (ant.ExportStartList && ant.ExportStartListUrl) writer.WriteLine("StartList={0}", ant.StartListUrl);
            if (ant.ExportResults)
            {
                writer.WriteLine("Results={0}", ant.ExportResultsUrl);
                writer.WriteLine("ResultsFrequency={0}", ant.ResultsFrequency);
                writer.WriteLine("ResultsMode={0}", ant.ResultsMode);
            }
            if (percorso != null)
            {
                writer.WriteLine("[Course]");
                writer.WriteLine("Name={0}", percorso.Nome);
                writer.WriteLine("Controls={0}", percorso.PuntiTrail.Count);
                for (int i = 0; i < percorso.PuntiTrail.Count; i++)
                {
                    DatiPuntoPercorsoTrail p = percorso.PuntiTrail[i];
                    string risposte = "ABCDEF".Substring(0, (int)p.Range + 1) + (p.EnableZ ? "Z" : "");
                    writer.WriteLine("{0}={1};{2};{3}", i + 1, p.Nome, p.ATempo ? 1 : 0, risposte);
                }
            }
            if (ant.ExportStartList && ant.ExportFullStartList)
            {
                writer.WriteLine("[StartList]");
                WriteStartList(writer, gara);
            }
            writer.Flush();
        }

        public void ExportStartList(string file, DatiGara gara)
        {
            using (StreamWriter writer = new StreamWriter(file, false, new UTF8Encoding(false)))
                ExportStartList(writer, gara);
        }

        public void ExportStartList(StreamWriter writer, DatiGara gara)
        {
            WriteStartList(writer, gara);
            writer.Flush();
        }

        /// <summary>
        /// One line per competitor, by bib: "bib;card;surname;name;class;club;start" with the start
        /// as time of day.
        /// </summary>
        private void WriteStartList(StreamWriter writer, DatiGara gara)
        {
            TimeSpan zero = gara.TempoPartenza + gara.GetTempoSfasamento();
            foreach (DatiAtleta a in gara.Atleti.Values.OrderBy(x => x.Pettorale))
                writer.WriteLine("{0};{1};{2};{3};{4};{5};{6}", a.Pettorale, a.CalleRo, a.Cognome, a.Nome, a.Categoria, a.Societa, Utils.Instance.TsToString(zero + a.TempoPartenza));
        }
    }
}
