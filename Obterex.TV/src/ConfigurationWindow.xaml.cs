/*
 * Edits the shared TV engine configuration and the language settings. On opening, the window fills
 * the colour list and the two language combos from the current language file, and it remembers the
 * program and graphics codes it started with. On closing, it writes the selected codes back and
 * saves the file, and it reloads the dictionary only when one of the codes changed. Its buttons
 * pick the race file and save or load the configuration file. Another button downloads logos on a
 * background worker while a progress bar stays visible.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.ComponentModel;
using Obterex.Langs;
using Obterex.Engine;
using Obterex.Engine.Managers;
using System.Windows.Forms;
using Evnovo.Windows;

namespace Obterex.TV
{
    public partial class ConfigurationWindow
    {
        /// <summary>
        /// These hold the codes as they stood when the window opened, so Window_Closing can tell
        /// whether the dictionary needs reloading.
        /// </summary>
        private string LangP = "";
        private string LangG = "";

        public ConfigurationWindow()
        {
            InitializeComponent();
            
            // Lista colori
            BackgroundColor.AvailableColors.Clear();
            Utils.Instance.AddColorsList(BackgroundColor.AvailableColors);

            // Bindings resolve against the engine's single configuration object, which is the same
            // instance that Salva and Apri act on below.
            DataContext = TVEngine.Instance.Configuration;

            // Lingue atleti/MGraph
            LangFile file = LangConfig.Instance.CurrentConfiguration;

            cmbLanguage.ItemsSource = file.Langs;
            // Items are matched by code. If no entry's Code equals file.Program, the combo stays
            // unselected, and on closing the stored code is left unchanged.
            foreach (LangData lang in file.Langs)
                if (lang.Code == file.Program)
                    cmbLanguage.SelectedItem = lang;

            cmbLangGraphics.ItemsSource = file.TvLangs;
            foreach (LangData lang in file.TvLangs)
                if (lang.Code == file.TV)
                    cmbLangGraphics.SelectedItem = lang;

            LangP = file.Program;
            LangG = file.TV;
        }
        private void Window_Closing(object sender, CancelEventArgs e)
        {
            // Lingue Atleti/MGraph
            LangFile file = LangConfig.Instance.CurrentConfiguration;
            // With nothing selected, "as" yields null, and the checks below then keep the codes
            // already in the file.
            LangData la = cmbLanguage.SelectedItem as LangData;
            LangData ld = cmbLangGraphics.SelectedItem as LangData;
            if (la != null)
                file.Program = la.Code;
            if (ld != null)
                file.TV = ld.Code;
            // The language file is saved on every close, whether or not anything changed.
            LangConfig.Instance.Save();
            // For example, if the program code differs from the one captured in the constructor,
            // the dictionary reloads. Closing without changing either combo skips the reload.
            if (LangP != file.Program || LangG != file.TV) //forzo ricaricamento
                TVEngine.Instance.CaricaDizionario();
        }

        private void OnFileClick(object sender, RoutedEventArgs e)
        {
            // Apre una finestra di dialogo per selezionare il file
            Microsoft.Win32.OpenFileDialog openFile = new Microsoft.Win32.OpenFileDialog() { Filter = MyEngine.Instance.LM.T("Gara Obterex (*.og4)|*.og4") };
            // ShowDialog returns a nullable bool, so a cancelled or dismissed dialog leaves
            // FileGara untouched.
            if (openFile.ShowDialog() != true)
                return;
            TVEngine.Instance.Configuration.FileGara = openFile.FileName;
        }

        private void OnSaveClick(object sender, RoutedEventArgs e)
        {
            // Apre una finestra di dialogo per salvare il file
            Microsoft.Win32.SaveFileDialog saveFile = new Microsoft.Win32.SaveFileDialog() { Filter = MyEngine.Instance.LM.T("File Obterex TV (*.otv)|*.otv") };
            if (saveFile.ShowDialog() != true)
                return;

            try
            {
                // Errors while writing are shown to the user instead of being propagated, so the
                // window stays open.
                TVEngine.Instance.Configuration.Salva(saveFile.FileName);
            }
            catch (Exception ex)
            {
                MsgBoxEx.ShowException(ex);
            }
        }

        private void OnOpenClick(object sender, RoutedEventArgs e)
        {
            // Apre una finestra di dialogo per aprire il file
            Microsoft.Win32.OpenFileDialog openFile = new Microsoft.Win32.OpenFileDialog() { Filter = MyEngine.Instance.LM.T("File Obterex TV (*.otv)|*.otv") };
            if (openFile.ShowDialog() != true)
                return;

            try
            {
                // Loading replaces values in the configuration bound as DataContext, not in a new
                // object.
                TVEngine.Instance.Configuration.Apri(openFile.FileName);
            }
            catch (Exception ex)
            {
                MsgBoxEx.ShowException(ex);
            }
        }
        // Download loghi
        private void OnScaricaClick(object sender, RoutedEventArgs e)
        {
            // The bar is shown on the UI thread before the work starts, and only
            // RunWorkerCompleted hides it again.
            ProgressBar.Visibility = Visibility.Visible;
            var bw = new BackgroundWorker();
            bw.DoWork += (s, args) =>
            {
                // DoWork runs on a worker thread. Download exceptions are caught inside the
                // handler, so the completion handler is reached either way.
                Utils.Instance.DoEvents();
                try
                {
                    FisoWeb.Instance.ScaricaBandiereEvnovo();
                }
                catch (Exception ex)
                {
                    MsgBoxEx.ShowException(ex.Message, MyEngine.Instance.LM.T("Errore scaricamento."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error);
                }
            };
            bw.RunWorkerCompleted += RunWorkerCompleted;
            bw.RunWorkerAsync();
        }
        /// <summary>
        /// BackgroundWorker raises this event back on the UI thread, which allows direct access to
        /// ProgressBar and the message box.
        /// </summary>
        private void RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            ProgressBar.Visibility = Visibility.Collapsed;
            System.Windows.MessageBox.Show(MyEngine.Instance.LM.T("Loghi scaricati"), "", MessageBoxButton.OK, MessageBoxImage.Information);
        }
        private void OnCloseClick(object sender, RoutedEventArgs e)
        {
            Close();
        }
    }
}
