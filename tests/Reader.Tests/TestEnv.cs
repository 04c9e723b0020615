using System;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Reader.Tests
{
    /// <summary>
    /// The stand-in station's data file, the forms' controls and a race for the reader forms.
    /// </summary>
    internal static class TestEnv
    {
        /// <summary>The stand-in station's data file, one item a line.</summary>
        public static void Station(params string[] lines)
        {
            string file = Path.Combine(UiTest.Root, Guid.NewGuid().ToString("N") + ".txt");
            File.WriteAllLines(file, lines);
            Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", file);
        }

        public static void Click(Form form, string button)
        {
            UiTest.Field<Button>(form, button).PerformClick();
            Application.DoEvents();
        }

        /// <summary>Shows the form and opens the connection on a port the form can number.</summary>
        public static void Connect(Form form)
        {
            form.Show();
            Application.DoEvents();
            ComboBox port = UiTest.Field<ComboBox>(form, "cmbComPort");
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
            MyEngine.Instance.NuovoProgetto(Path.Combine(UiTest.Root, Guid.NewGuid().ToString("N") + ".og4"), TypeProgetto.SingleDay);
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
