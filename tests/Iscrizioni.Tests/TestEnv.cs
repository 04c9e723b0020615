using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Obterex;
using Obterex.Engine.Dati;
using Obterex.Engine.Enums;

namespace Iscrizioni.Tests
{
    /// <summary>
    /// Points the engine's folders at a temp folder, runs a test on its own STA thread and makes
    /// the race file that the entries program opens.
    /// </summary>
    internal static class TestEnv
    {
        public static readonly string Root = NewRoot();

        static string NewRoot()
        {
            string r = Path.Combine(Path.GetTempPath(), "iscrizioni-tests-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(r, "tmp"));
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(r, "config"));
            Environment.SetEnvironmentVariable("APPDATA", Path.Combine(r, "config"));
            Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(r, "tmp"));
            return r;
        }

        /// <summary>Runs the test body on a new STA thread within two minutes.</summary>
        public static void RunUi(Action action)
        {
            Exception error = null;
            var t = new Thread(() => { try { action(); } catch (Exception ex) { error = ex; } }) { IsBackground = true };
            t.SetApartmentState(ApartmentState.STA);
            t.Start();
            if (!t.Join(TimeSpan.FromMinutes(2)))
                throw new TimeoutException("UI thread still running");
            if (error != null)
                throw new TargetInvocationException(error);
        }

        /// <summary>Pumps messages until the condition holds, at most 20 seconds.</summary>
        public static bool Wait(Func<bool> condition)
        {
            DateTime end = DateTime.Now.AddSeconds(20);
            while (!condition() && DateTime.Now < end)
            {
                Application.DoEvents();
                Thread.Sleep(20);
            }
            return condition();
        }

        /// <summary>A single-day race saved as .og4 with course A and category M21, then closed.</summary>
        public static string NewRace()
        {
            string file = Path.Combine(Root, Guid.NewGuid().ToString("N") + ".og4");
            MyEngine.Instance.NuovoProgetto(file, TypeProgetto.SingleDay);
            DatiProgetto p = MyEngine.Instance.Progetto;
            p.Gara = p.CreaNuovaGara();
            var per = new DatiPercorso { Nome = "A", NumeroPunti = 1 };
            per.SequenzaPunti[0] = 31;
            p.Gara.AddPercorso(per);
            p.Gara.AddCategoria(new DatiCategoria { Nome = "M21", Percorso = "A" });
            MyEngine.Instance.SalvaProgetto();
            MyEngine.Instance.ChiudiProgetto();
            return file;
        }

        public static T Field<T>(object o, string name)
        {
            return (T)o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic).GetValue(o);
        }

        public static void Click(Form form, string button)
        {
            Field<Button>(form, button).PerformClick();
            Application.DoEvents();
        }

        /// <summary>Fills the configuration dialog with the race file and output folder and confirms it.</summary>
        public static void Configure(Form f, string race, string output)
        {
            f.Controls["txtFileGara"].Text = race;
            f.Controls["txtOutput"].Text = output;
            ((Button)f.Controls["cmdOk"]).PerformClick();
        }

        /// <summary>
        /// Types an athlete into 011's athlete dialog (club 1 "OK Nord", category M21) and saves it
        /// once the responder's turn is over, so that the responder answers what the save asks.
        /// </summary>
        public static void Enter(frmModificaAtleti f, string surname, string name)
        {
            if (surname != null) f.txtCognome.Text = surname;
            if (name != null) f.TxtNome.Text = name;
            f.TxtCodiceSocieta.Text = "1";
            f.TxtSocieta.Text = "OK Nord";
            Save(f);
        }

        public static void Save(frmModificaAtleti f)
        {
            f.CmbCategoria.Text = "M21";
            f.BeginInvoke(new Action(f.CmdSalva.PerformClick));
        }
    }

    /// <summary>
    /// While alive, answers the program's modal windows: first the test's handler (once a window),
    /// then message boxes with the given answer (their texts are kept); any other window, or one
    /// still open after its handler, fails the test and is closed.
    /// </summary>
    internal sealed class Responder : IDisposable
    {
        private readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 100 };
        private readonly Func<Form, bool> handler;
        private readonly List<Exception> errors = new List<Exception>();
        private readonly HashSet<Form> handled = new HashSet<Form>();
        public readonly List<string> Messages = new List<string>();
        public DialogResult Answer = DialogResult.Yes;

        public Responder(Func<Form, bool> handler)
        {
            this.handler = handler;
            Application.ThreadException += OnError;
            timer.Tick += OnTick;
            timer.Start();
        }

        private void OnError(object sender, ThreadExceptionEventArgs e)
        {
            errors.Add(e.Exception);
        }

        private void OnTick(object sender, EventArgs e)
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
            {
                if (!f.Modal || !f.Visible || handled.Add(f) && handler(f))
                    continue;
                FieldInfo text = f.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic);
                if (text != null)
                {
                    Messages.Add((string)text.GetValue(f));
                    f.DialogResult = Answer;
                }
                else
                {
                    errors.Add(new Exception(f.GetType().Name + ": " + Texts(f)));
                }
                f.Close();
            }
        }

        private static string Texts(Control c)
        {
            return c.Text + " " + string.Join(" ", c.Controls.Cast<Control>().Select(Texts));
        }

        public void Dispose()
        {
            timer.Dispose();
            Application.ThreadException -= OnError;
            if (errors.Count > 0)
                throw new AggregateException(errors);
        }
    }
}
