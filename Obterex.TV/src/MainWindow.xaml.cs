/*
 * Main control window, which owns at most one each of the output screen, the configuration window,
 * the live console and the replay console. Each reference is cleared in that window's Closing
 * handler, so the matching button can open a fresh one. The constructor hands the dispatcher to
 * the engine and prepares the language configuration and dictionary. Loading runs the licence
 * check and then restores Configuration.otv from the user folder. Closing shuts the child windows
 * and saves that file again. Static Screen and Main let ShowScreen open the output screen on
 * demand from anywhere.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.ComponentModel;
using System.Timers;
using System.IO;
using Obterex.Langs;
using Obterex.Engine.Managers;
using Evnovo.Vb;
using Obterex.Engine;
using Forms = System.Windows.Forms;

namespace Obterex.TV
{
    public partial class MainWindow: Window
    {
        /// <summary>
        /// It is static so that the static ShowScreen can reach it; null means no output screen is
        /// open.
        /// </summary>
        static Screen Screen;
        /// <summary>
        /// This is set in the constructor, so ShowScreen needs a MainWindow to have been
        /// constructed first.
        /// </summary>
        static MainWindow Main;
        private ConfigurationWindow ConfigWindow;
        private ConsoleWindow ConsoleWindow;
        private ConsoleReplayWindow ConsoleReplay;

        public MainWindow()
        {
            InitializeComponent();
            // Code on other threads, such as OnTimerElapsed, uses this dispatcher to run on the UI
            // thread.
            TVEngine.Instance.Dispatcher = Dispatcher;
            Main = this;

            Loaded += OnMainWindowLoaded;
            Closing += OnMainWindowClosing;
            LangConfig.Instance.Load();
            // The language file is rewritten only when Update reports a change.
            if (LangConfig.Instance.Update())
                LangConfig.Instance.Save();
            TVEngine.Instance.CaricaDizionario();

        }

        #region Schermata
        /// <summary>
        /// If no screen is open, it opens one first and then forwards the function and arguments to
        /// it.
        /// </summary>
        public static void ShowScreen(TVFunction function, params object[] args)
        {
            // Apro la schermata se non era aperta
            if (Screen == null)
                Main.OpenScreen();

            // Visualizzo!
            Screen.ShowScreen(function, args);
        }

        // Apro la schermata
        private void ShowScreenClick(object sender, RoutedEventArgs e)
        {
            OpenScreen();
        }
        /// <summary>
        /// The screen takes its size from the configured resolution and is shown before it is
        /// positioned.
        /// </summary>
        private void OpenScreen()
        {
            // Già aperta, non faccio nulla
            if (Screen != null)
                return;

            // Apro la schermata
            Screen = new Screen
            {
                Width = TVEngine.Instance.Configuration.ResolutionWidth,
                Height = TVEngine.Instance.Configuration.ResolutionHeight,
            };
            Screen.Closing += OnScreenClosing;
            Screen.Show();
            // This keeps the toggle in step with the screen; OnScreenClosing unchecks it again.
            cmdScreen.IsChecked = true;

            // Mi sposto al monitor se la configurazione è stata caricata
            if (TVEngine.Instance.Configuration != null)
                MoveToMonitor(Screen, TVEngine.Instance.Configuration.Monitor - 1);
        }

        private void MoveToMonitor(Window window,int monitor)
        {
            // An index outside AllScreens, such as -1 from Monitor 0, leaves the window where Show
            // placed it.
            if (monitor < 0 || monitor >= Forms.Screen.AllScreens.Length)
                return;

            Forms.Screen screen = Forms.Screen.AllScreens[monitor];
            if (screen == null)
                return;

            // Porto nell'angolo del monitor
            System.Drawing.Rectangle workingArea = screen.WorkingArea;
            // The position is the working area's top-left corner plus the configured offset. For
            // example, a working area Left of 1920 with ScreenX 10 gives Left 1930.
            double x = workingArea.Left;
            double y = workingArea.Top;
            x += TVEngine.Instance.Configuration.ScreenX;
            y += TVEngine.Instance.Configuration.ScreenY;

            window.Left = x;
            window.Top = y;
        }

        // Nascondo la schermata se visibile
        private void HideScreenClick(object sender, RoutedEventArgs e)
        {
            if (Screen != null)
                Screen.Close();
        }

        private void OnScreenClosing(object sender, CancelEventArgs e)
        {
            // Any exception from resetting the toggle is swallowed. Clearing Screen lets
            // OpenScreen create a new one next time.
            try { cmdScreen.IsChecked = false; } catch { };
            Screen = null;
        }
        #endregion
        #region function chiusura_configurazione
        private void OnWindowClosing(object sender, CancelEventArgs e)
		{
			if (Screen != null)
			{
				Screen.Close();
				Screen = null;
			}
		}

		private void ShowConfigClick(object sender, RoutedEventArgs e)
		{

			// This keeps a single configuration window; the click is ignored while one is open.
			if (ConfigWindow != null)
				return;

			ConfigWindow = new ConfigurationWindow();
			ConfigWindow.Closing += OnConfigWindowClosing;
			ConfigWindow.Show();
		}

		private void OnConfigWindowClosing(object sender, CancelEventArgs e)
		{
			ConfigWindow = null;
		}
		#endregion

		private void ShowConsoleClick(object sender, RoutedEventArgs e)
        {
            // Live mode opens the live console; any other mode opens the replay console.
            if (TVEngine.Instance.Configuration.Mode == ApplicationMode.Live)
            {
                ShowConsole();
            }
            else
            {
                ShowReplayConsole();
            }
        }
        private void ShowConsole()
        {
            if (ConsoleWindow != null)
                return;
            
            // The race is opened and the socket started before the console is created. Replay mode
            // opens the race but no socket.
            TVEngine.Instance.ApriGara();

            // Apertura socket
            TVEngine.Instance.ApriSocket();

            // Console
            ConsoleWindow = new ConsoleWindow();
            ConsoleWindow.Closing += OnConsoleClosing;
            ConsoleWindow.Show();
        }

        private void OnConsoleClosing(object sender, CancelEventArgs e)
        {
            ConsoleWindow = null;
        }
        private void ShowReplayConsole()
        {
            if (ConsoleReplay != null)
                return;
			TVEngine.Instance.ApriGara();
			ConsoleReplay = new ConsoleReplayWindow();
			ConsoleReplay.Closing += OnReplayConsoleClosing;
			ConsoleReplay.Show();
		}

		private void OnReplayConsoleClosing(object sender, CancelEventArgs e)
		{
			ConsoleReplay = null;
		}

        #region OnMainWindow
        /// <summary>
        /// The licence check runs first and may close the window. A failure to load the
        /// configuration is ignored, and the current values are kept.
        /// </summary>
        private void OnMainWindowLoaded(object sender, RoutedEventArgs e)
        {
            try
            {
                CaricaChiave();

                string file = Utils.Instance.GetUserFile("Configuration.otv");
                if (File.Exists(file))
                    TVEngine.Instance.Configuration.Apri(file);
            }
            catch { }
        }

        /// <summary>
        /// Child windows are closed first, and their Closing handlers clear the references. The
        /// configuration is then saved to the same user file read at load, and errors are ignored.
        /// </summary>
        private void OnMainWindowClosing(object sender, CancelEventArgs e)
        {
            if (ConsoleWindow != null)
                ConsoleWindow.Close();

            if(ConsoleReplay != null)
                ConsoleReplay.Close();

            if (Screen != null)
                Screen.Close();

            if (ConfigWindow != null)
                ConfigWindow.Close();

            try
            {
                string file = Utils.Instance.GetUserFile("Configuration.otv");
                TVEngine.Instance.Configuration.Salva(file);
            }
            catch { }

        }
        #endregion

        #region CaricaChiave
        /// <summary>
        /// MaxAtleti is set to 20 in every case. If release is not 4, demo mode starts and the
        /// modules still load. If Extra contains any of the four codes, the method returns early;
        /// otherwise demo mode is set. Any exception shows an error and closes the window.
        /// </summary>
        private void CaricaChiave()
        {
            try
            {
                string cks = "Exte";

                BCUtils bckeys = new BCUtils();
                bool dv = false;
                int serie = 0;
                int release = 0;
                bool demo = false;
                string note = "";
                // All outputs are passed by reference. Below, only release is tested, and cks is
                // handed on to CaricaModuli.
                bckeys.DD(MyEngine.Instance.FileAttivazione, ref serie, ref release, ref demo, ref cks, ref note, ref dv);

                // Limiti per atleti
                MyEngine.Instance.MaxAtleti = 20;
                if (release != 4)
                {
                    SetDemo();
                    System.Windows.MessageBox.Show(MyEngine.Instance.LM.T("Per utilizzare il programma completo occore licenza Ultimate + Upgrade4, il programma funzionerà in modalità demo per 10 minuti."), "", MessageBoxButton.OK, MessageBoxImage.Warning);
                }

                // Modules load even when demo mode was already set above; Extra is checked only
                // after this.
                ModuliUtil.Instance.CaricaModuli(cks);

                // Moduli principali
                if (MyEngine.Instance.Opzioni.Extra.Contains(281979))
                    return;
                if (MyEngine.Instance.Opzioni.Extra.Contains(229992))
                    return;
                // Ultimate
                if (MyEngine.Instance.Opzioni.Extra.Contains(444844))
                    return;
                // Biennale
                if (MyEngine.Instance.Opzioni.Extra.Contains(733444))
                    return;

                // Demo se non ci sono moduli
                SetDemo();
                System.Windows.MessageBox.Show(MyEngine.Instance.LM.T("Per utilizzare il programma completo occore licenza Ultimate + Upgrade4, il programma funzionerà in modalità demo per 10 minuti."), "", MessageBoxButton.OK, MessageBoxImage.Warning);
            }
            catch
            {
                // Any exception during the check ends the program's main window.
                System.Windows.MessageBox.Show(MyEngine.Instance.LM.T("Errore licenza"), "", MessageBoxButton.OK, MessageBoxImage.Stop);
                Close();
            }
        }
        #endregion

        #region Demo
        /// <summary>
        /// This sets the demo flag and starts a one-shot timer. AutoReset is false, so 600000 ms,
        /// which is 10 minutes, elapses once and closes the window.
        /// </summary>
        private void SetDemo()
        {
            TVEngine.Instance.Demo = true;
            Timer timer = new Timer
            {
                AutoReset = false,
                Interval = 600000
            };
            timer.Elapsed += OnTimerElapsed;
            timer.Enabled = true;
        }
        
        private void OnTimerElapsed(object sender, ElapsedEventArgs e)
        {
            // System.Timers raises Elapsed on a pool thread, so Close is marshalled through the
            // dispatcher stored in the constructor.
            TVEngine.Instance.Dispatcher.Invoke(() => {
                Close();
            });
        }
        #endregion
    }
}
