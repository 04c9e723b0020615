using System;
using System.Collections.Concurrent;
using System.IO;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Threading;
using System.Windows.Forms;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Reader.Tests
{
    /// <summary>
    /// Points the engine's folders at a temp folder, feeds the stand-in station from a temp file
    /// and runs each test on one STA thread, as the forms run in their host.
    /// </summary>
    internal static class TestEnv
    {
        public static readonly string Root = Path.Combine(Path.GetTempPath(), "reader-tests-" + Guid.NewGuid().ToString("N"));
        private static readonly BlockingCollection<Action> Actions = new BlockingCollection<Action>();

        static TestEnv()
        {
            Directory.CreateDirectory(Path.Combine(Root, "tmp"));
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("APPDATA", Path.Combine(Root, "config"));
            Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(Root, "tmp"));
            var ui = new Thread(() => { foreach (Action a in Actions.GetConsumingEnumerable()) a(); }) { IsBackground = true };
            ui.SetApartmentState(ApartmentState.STA);
            ui.Start();
        }

        /// <summary>Runs the test body on the UI thread within a minute.</summary>
        public static void RunUi(Action action)
        {
            Exception error = null;
            using (var done = new ManualResetEventSlim())
            {
                Actions.Add(() => { try { action(); } catch (Exception ex) { error = ex; } finally { done.Set(); } });
                if (!done.Wait(TimeSpan.FromMinutes(1)))
                    throw new TimeoutException("UI thread still running");
            }
            if (error != null)
                throw new TargetInvocationException(error);
        }

        /// <summary>The stand-in station's data file, one item a line.</summary>
        public static void Station(params string[] lines)
        {
            string file = Path.Combine(Root, Guid.NewGuid().ToString("N") + ".txt");
            File.WriteAllLines(file, lines);
            Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", file);
        }

        /// <summary>Pumps messages until the condition holds, at most 15 seconds.</summary>
        public static bool Wait(Func<bool> condition)
        {
            DateTime end = DateTime.Now.AddSeconds(15);
            while (!condition() && DateTime.Now < end)
            {
                Application.DoEvents();
                Thread.Sleep(20);
            }
            return condition();
        }

        public static T Field<T>(object form, string name)
        {
            return (T)form.GetType().GetField(name, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic).GetValue(form);
        }

        public static void Click(Form form, string button)
        {
            Field<Button>(form, button).PerformClick();
            Application.DoEvents();
        }

        /// <summary>Shows the form and opens the connection on a port the form can number.</summary>
        public static void Connect(Form form)
        {
            form.Show();
            Application.DoEvents();
            ComboBox port = Field<ComboBox>(form, "cmbComPort");
            port.Items.Clear();
            port.Items.Add("COM1");
            port.SelectedIndex = 0;
            Click(form, "cmdApriConnessione");
        }

        /// <summary>A new current race with course A (31-32-33) and category M21, with the
        /// free tier's entry limit that the host program sets.</summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static DatiGara NuovaGara()
        {
            MyEngine.Instance.MaxAtleti = 100;
            MyEngine.Instance.NuovoProgetto(Path.Combine(Root, Guid.NewGuid().ToString("N") + ".og4"), TypeProgetto.SingleDay);
            DatiProgetto p = MyEngine.Instance.Progetto;
            p.Gara = p.CreaNuovaGara();
            var per = new DatiPercorso { Nome = "A", NumeroPunti = 3 };
            per.SequenzaPunti[0] = 31;
            per.SequenzaPunti[1] = 32;
            per.SequenzaPunti[2] = 33;
            p.Gara.AddPercorso(per);
            p.Gara.AddCategoria(new DatiCategoria { Nome = "M21", Percorso = "A" });
            return p.Gara;
        }

        public static DatiAtleta Atleta(DatiGara g, int card, TypeSituazione stato, params int[] codici)
        {
            var a = new DatiAtleta { Cognome = "C" + card, Nome = "N", Categoria = "M21", CalleRo = card, Situazione = stato };
            a.NumeroPunti = codici.Length;
            for (int i = 0; i < codici.Length; i++)
                a.CodicePunto[i] = codici[i];
            g.AddAtleta(a);
            return a;
        }
    }
}
