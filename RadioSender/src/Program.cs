/*
 * Starts the Windows Forms application. Main first hooks handlers for UI-thread and unhandled
 * exceptions, sets visual styles and asks for per-monitor DPI awareness. It then creates the
 * single MainForm, stores it in a static field that other classes use to reach the UI, and runs
 * the message loop on it.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace RadioSender
{
    static class Program
    {
        /// <summary>
        /// Null until Main assigns it, which happens just before Application.Run.
        /// </summary>
        internal static MainForm MainForm;

        /// <summary>
        /// Values passed to SetProcessDpiAwareness.
        /// </summary>
        private enum DpiAwareness
        {
            None = 0,
            SystemAware = 1,
            PerMonitorAware = 2
        }

        [DllImport("Shcore.dll", EntryPoint = "SetProcessDpiAwareness")]
        static extern int SetProcessDpiAwareness(int PROCESS_DPI_AWARENESS);
        
        [STAThread]
        private static void Main()
        {
            Application.ThreadException += new System.Threading.ThreadExceptionEventHandler(Application_ThreadException);
            System.AppDomain.CurrentDomain.UnhandledException += new UnhandledExceptionEventHandler(CurrentDomain_UnhandledException);
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);

            // If Shcore.dll or its entry point can't be loaded, the exception is caught and
            // written to the console so startup goes on. The returned int is ignored.
            try
            {
                SetProcessDpiAwareness((int)DpiAwareness.PerMonitorAware);
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message);
            }

            MainForm = new MainForm();

            Application.Run(MainForm);
        }

        /// <summary>
        /// Exceptions on the UI thread are only shown, and the application keeps running.
        /// </summary>
        private static void Application_ThreadException(object sender, System.Threading.ThreadExceptionEventArgs e)
        {
            ShowExceptionDetails(e.Exception);
        }

        private static void CurrentDomain_UnhandledException(object sender, UnhandledExceptionEventArgs e)
        {
            ShowExceptionDetails(e.ExceptionObject as Exception);
            // After showing the message, the process ends with exit code 1.
            Environment.Exit(1);
        }
        private static void ShowExceptionDetails(Exception Ex)
        {
            // The dialog title is the method that threw.
            MessageBox.Show(Ex.Message, Ex.TargetSite.ToString(), MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }
}
