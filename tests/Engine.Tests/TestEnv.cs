using System;
using System.IO;
using System.Runtime.CompilerServices;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Engine.Tests
{
    /// <summary>
    /// Points the engine's data folder (under the application-data folder) and temp folders at a
    /// new temp folder before the engine is first touched, and builds small races.
    /// </summary>
    internal static class TestEnv
    {
        public static readonly string Root;

        static TestEnv()
        {
            Root = Path.Combine(Path.GetTempPath(), "engine-tests-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Root);
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("APPDATA", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(Root, "tmp"));
            Directory.CreateDirectory(Path.Combine(Root, "tmp"));
            Avvia();
        }

        /// <summary>
        /// Mono may start the engine as soon as it compiles a method that names it, so the engine
        /// is named only in a method compiled after the folders above are set.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private static void Avvia()
        {
            MyEngine.Instance.MaxAtleti = 50;
        }

        /// <summary>
        /// Runs the static constructor, before a test touches the engine.
        /// </summary>
        public static void Init()
        {
        }

        public static string File(string name)
        {
            return Path.Combine(Root, name);
        }

        /// <summary>
        /// A new single-day project (made current) with course A (31-32-33) and category M21 on it.
        /// </summary>
        public static DatiGara NuovaGara()
        {
            MyEngine.Instance.NuovoProgetto(File(Guid.NewGuid().ToString("N") + ".og4"), TypeProgetto.SingleDay);
            DatiProgetto p = MyEngine.Instance.Progetto;
            p.Gara = p.CreaNuovaGara();
            DatiGara g = p.Gara;
            g.DescrizioneGara = "Test";
            g.TempoMassimo = new TimeSpan(1, 30, 0);
            DatiPercorso per = new DatiPercorso { Nome = "A", NumeroPunti = 3 };
            per.SequenzaPunti[0] = 31;
            per.SequenzaPunti[1] = 32;
            per.SequenzaPunti[2] = 33;
            g.AddPercorso(per);
            DatiCategoria cat = new DatiCategoria { Nome = "M21", Percorso = "A" };
            g.AddCategoria(cat);
            return g;
        }

        /// <summary>
        /// An athlete of M21 who started at 0 and finished at the given minute, classified, with
        /// all three controls punched in order.
        /// </summary>
        public static DatiAtleta Atleta(DatiGara g, string cognome, double minuti)
        {
            DatiAtleta a = new DatiAtleta { Cognome = cognome, Nome = "N", Categoria = "M21" };
            a.TempoPartenza = TimeSpan.Zero;
            a.TempoArrivo = TimeSpan.FromMinutes(minuti);
            a.Situazione = TypeSituazione.CLA;
            Punzona(a, 31, 32, 33);
            g.AddAtleta(a);
            a.CalcolaTempoTotale(g);
            return a;
        }

        public static void Punzona(DatiAtleta a, params int[] codici)
        {
            a.NumeroPunti = codici.Length;
            for (int i = 0; i < codici.Length; i++)
            {
                a.CodicePunto[i] = codici[i];
                a.TempoSplit[i] = TimeSpan.FromMinutes(i + 1);
            }
        }
    }
}
