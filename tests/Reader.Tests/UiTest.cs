using System;
using System.Collections.Concurrent;
using System.IO;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;

namespace Reader.Tests
{
    /// <summary>
    /// Points the engine's folders at a temp folder and runs each test on one STA thread, as the
    /// forms run in their host (shared with LiveCenter.Tests).
    /// </summary>
    internal static class UiTest
    {
        public static readonly string Root = Path.Combine(Path.GetTempPath(), "ui-tests-" + Guid.NewGuid().ToString("N"));
        private static readonly BlockingCollection<Action> Actions = new BlockingCollection<Action>();

        static UiTest()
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

        public static T Field<T>(object form, string name)
        {
            return (T)form.GetType().GetField(name, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic).GetValue(form);
        }
    }
}
