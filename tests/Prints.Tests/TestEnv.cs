using System;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Obterex.Prints;
using Xunit;

namespace Prints.Tests
{
    /// <summary>
    /// Points the engine's data and temp folders at a new temp folder before the engine is first
    /// touched, installs the PDF font resolver as the programs do, and builds small races.
    /// </summary>
    internal static class TestEnv
    {
        public static readonly string Root;

        static TestEnv()
        {
            Root = Path.Combine(Path.GetTempPath(), "prints-tests-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(Root, "tmp"));
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("APPDATA", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(Root, "tmp"));
            Avvia();
        }

        /// <summary>Names the engine only in a method compiled after the folders above are set.</summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private static void Avvia()
        {
            MyEngine.Instance.MaxAtleti = 50;
            PdfFontResolver.Install();
        }

        public static void Init()
        {
        }

        public static string File(string name)
        {
            return Path.Combine(Root, name);
        }

        /// <summary>The words of every page of a PDF, in page order, one space apart.</summary>
        public static string Testo(string pdf)
        {
            using (var doc = UglyToad.PdfPig.PdfDocument.Open(pdf))
                return string.Join(" ", doc.GetPages().SelectMany(p => p.GetWords()).Select(w => w.Text));
        }

        /// <summary>
        /// A new single-day project (made current), starting at 10:00, with course A (31-32-33)
        /// and category M21 on it.
        /// </summary>
        public static DatiGara NuovaGara()
        {
            MyEngine.Instance.NuovoProgetto(File(Guid.NewGuid().ToString("N") + ".og4"), TypeProgetto.SingleDay);
            DatiProgetto p = MyEngine.Instance.Progetto;
            p.Gara = p.CreaNuovaGara();
            DatiGara g = p.Gara;
            g.DescrizioneGara = "Coppa Test";
            g.DataGara = new DateTime(2026, 6, 14);
            g.TempoPartenza = new TimeSpan(10, 0, 0);
            g.TempoMassimo = new TimeSpan(1, 30, 0);
            DatiPercorso per = new DatiPercorso { Nome = "A", NumeroPunti = 3 };
            per.SequenzaPunti[0] = 31;
            per.SequenzaPunti[1] = 32;
            per.SequenzaPunti[2] = 33;
            g.AddPercorso(per);
            g.AddCategoria(new DatiCategoria { Nome = "M21", Percorso = "A" });
            return g;
        }

        /// <summary>
        /// An athlete of M21 with the bib, starting at the given minute and running the given
        /// minutes, classified, with the three controls punched in order, one minute apart.
        /// </summary>
        public static DatiAtleta Atleta(DatiGara g, string cognome, int pettorale, int partenza, double minuti)
        {
            DatiAtleta a = new DatiAtleta { Cognome = cognome, Nome = "Anna", Categoria = "M21", Pettorale = pettorale, Societa = "OK Nord" };
            a.TempoPartenza = TimeSpan.FromMinutes(partenza);
            a.TempoArrivo = TimeSpan.FromMinutes(partenza + minuti);
            a.Situazione = TypeSituazione.CLA;
            a.NumeroPunti = 3;
            for (int i = 0; i < 3; i++)
            {
                a.CodicePunto[i] = 31 + i;
                a.TempoSplit[i] = TimeSpan.FromMinutes(i + 1);
            }
            g.AddAtleta(a);
            a.CalcolaTempoTotale(g);
            return a;
        }
    }
}
