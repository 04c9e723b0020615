using System;
using System.IO;
using System.Runtime.CompilerServices;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;
using Xunit;

namespace Impex.Tests
{
    /// <summary>
    /// The engine is one process-wide instance, so the tests run one after the other.
    /// </summary>
    [CollectionDefinition("engine", DisableParallelization = true)]
    public class EngineCollection
    {
    }

    /// <summary>
    /// Points the engine's data and temp folders at a new temp folder before the engine is first
    /// touched, and builds small races.
    /// </summary>
    internal static class TestEnv
    {
        public static readonly string Root;

        static TestEnv()
        {
            Root = Path.Combine(Path.GetTempPath(), "impex-tests-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(Root, "tmp"));
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("APPDATA", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(Root, "tmp"));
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

        public static void Init()
        {
        }

        /// <summary>
        /// A file of the given text in the test folder.
        /// </summary>
        public static string File(string name, string text = null)
        {
            string file = Path.Combine(Root, Guid.NewGuid().ToString("N") + "_" + name);
            if (text != null)
                System.IO.File.WriteAllText(file, text);
            return file;
        }

        /// <summary>
        /// A new race (made current) starting at 10:00 with course A (31-32-33) and class M21.
        /// </summary>
        public static DatiGara NuovaGara()
        {
            MyEngine.Instance.NuovoProgetto(File("gara.og4"), TypeProgetto.SingleDay);
            DatiProgetto p = MyEngine.Instance.Progetto;
            p.Gara = p.CreaNuovaGara();
            DatiGara g = p.Gara;
            g.DescrizioneGara = "Test";
            g.DataGara = new DateTime(2026, 12, 14);
            DatiPercorso per = new DatiPercorso { Nome = "A", NumeroPunti = 3 };
            per.SequenzaPunti[0] = 31;
            per.SequenzaPunti[1] = 32;
            per.SequenzaPunti[2] = 33;
            g.AddPercorso(per);
            g.AddCategoria(new DatiCategoria { Nome = "M21", NomeBreve = "M21", Percorso = "A" });
            return g;
        }

        /// <summary>
        /// A classified M21 athlete of club 12 who started at the given minute and took the given
        /// minutes, with the three controls punched one minute apart.
        /// </summary>
        public static DatiAtleta Atleta(DatiGara g, int pettorale, string cognome, double partenza, double minuti)
        {
            DatiAtleta a = new DatiAtleta { Pettorale = pettorale, Cognome = cognome, Nome = "N", Categoria = "M21", CodiceSocieta = 12, Societa = "Club", CalleRo = 1000 + pettorale };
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
