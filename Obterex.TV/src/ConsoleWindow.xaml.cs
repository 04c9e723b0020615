/*
 * Drives the TV output from an operator console: each button reads a selection from this window
 * and passes a function code plus data to MainWindow.ShowScreen. The auto-show settings are
 * properties that read and write the TV configuration object and raise PropertyChanged so the XAML
 * bindings refresh. Starting automation subscribes to TVEngine data updates, which schedule
 * athletes into a shared show/hide table, and a background timer polls that table and repeatedly
 * pushes the currently visible athletes to the screen on the dispatcher thread. Stopping,
 * including on window close, unsubscribes and disables the timer.
 */
using Obterex.Engine;
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using Obterex.TV.Data;
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Threading;

using System.Windows;
using System.Windows.Controls;

namespace Obterex.TV
{
    /// <summary>
    /// Logica di interazione per ConsoleWindow.xaml
    /// </summary>
    public partial class ConsoleWindow : Window, INotifyPropertyChanged
    {
        #region Variabili
        /// <summary>
        /// Created once on the first automation start and only enabled or disabled afterwards;
        /// System.Timers.Timer raises Elapsed on a thread-pool thread, not the UI thread.
        /// </summary>
        private System.Timers.Timer AutoTimer;
        /// <summary>
        /// Show/hide windows per athlete, written by UpdateAutoAtleta and read, pruned and disposed
        /// by the timer callback; every access locks on this dictionary itself because those run on
        /// different threads.
        /// </summary>
        private Dictionary<DatiAtleta, AutoTempi> AutoAtleti = new Dictionary<DatiAtleta, AutoTempi>();

        public event PropertyChangedEventHandler PropertyChanged;
        #endregion

        #region Proprietà
        /// <summary>
        /// While no configuration is loaded, each access returns a fresh FileTV, so values written
        /// through the wrapper properties below are not kept between accesses.
        /// </summary>
        private FileTV File
        {
            get
            {
                if (TVEngine.Instance.Configuration == null)
                {
                    return new FileTV();
                }
                return TVEngine.Instance.Configuration;
            }
        }

        private int _GridPosition = 1;
        /// <summary>
        /// One-based index of the first athlete on a ten-row page; the plus and minus buttons keep
        /// it at 1, 11, 21 and so on.
        /// </summary>
        public int GridPosition
        {
            get
            {
                return _GridPosition;
            }
            set
            {
                _GridPosition = value;

                OnPropertyChanged("GridPosition");
            }
        }

        /// <summary>
        /// Athletes queued for the manual athlete screens; duplicates are refused when adding.
        /// </summary>
        public ObservableCollection<DatiAtleta> AtletiSelezionati
        {
            get;
            private set;
        }

        /// <summary>
        /// This and the following settings store nothing locally: they forward to File and notify
        /// the binding by the property's name.
        /// </summary>
        public AutoShowMode AutoShowMode
        {
            get
            {
                return File.AutoShowMode;
            }
            set
            {
                File.AutoShowMode = value;
                OnPropertyChanged("AutoShowMode");
            }
        }
        public AutoShowActivation AutoShowActivation
        {
            get
            {
                return File.AutoShowActivation;
            }
            set
            {
                File.AutoShowActivation = value;
                OnPropertyChanged("AutoShowActivation");
            }
        }

        /// <summary>
        /// Together with RadioPointPassaggio this forms the radio point code that OnUpdateData
        /// compares against incoming messages.
        /// </summary>
        public int RadioPointAuto
        {
            get
            {
                return File.RadioPointAuto;
            }
            set
            {
                File.RadioPointAuto = value;
                OnPropertyChanged("RadioPointAuto");
            }
        }

        public int RadioPointPassaggio
        {
            get
            {
                return File.RadioPointPassaggio;
            }
            set
            {
                File.RadioPointPassaggio = value;
                OnPropertyChanged("RadioPointPassaggio");
            }
        }

        /// <summary>
        /// Radio point that, under PreWarning activation, schedules an athlete to appear
        /// DelayAutoShow seconds later.
        /// </summary>
        public int PreWarning
        {
            get
            {
                return File.PreWarning;
            }
            set
            {
                File.PreWarning = value;
                OnPropertyChanged("PreWarning");
            }
        }

        public int DelayAutoShow
        {
            get
            {
                return File.DelayAutoShow;
            }
            set
            {
                File.DelayAutoShow = value;
                OnPropertyChanged("DelayAutoShow");
            }
        }

        public int AutoShowTime
        {
            get
            {
                return File.AutoShowTime;
            }
            set
            {
                File.AutoShowTime = value;
                OnPropertyChanged("AutoShowTime");
            }
        }

        /// <summary>
        /// Maximum athletes sent per timer tick; zero or less disables the cap.
        /// </summary>
        public int AutoShowMax
        {
            get
            {
                return File.AutoShowMax;
            }
            set
            {
                File.AutoShowMax = value;
                OnPropertyChanged("AutoShowMax");
            }
        }

        /// <summary>
        /// Per-category check boxes; only athletes whose category is checked here are scheduled by
        /// UpdateAutoAtleta.
        /// </summary>
        public ObservableCollection<CategoriaCheck> AutoCategorie
        {
            get;
            private set;
        }

        /// <summary>
        /// Same entries keyed by Name for lookup from an athlete's Categoria; if two entries share
        /// a name the later one wins.
        /// </summary>
        public Dictionary<String, CategoriaCheck> AutoCategorieDict
        {
            get;
            private set;
        }
        #endregion

        #region Lifecycle
        public ConsoleWindow()
        {
            InitializeComponent();

            // Load fills the category combo boxes before the window becomes its own binding
            // source.
            Load();
            
            this.DataContext = this;

            GridPosition = 1;

            AtletiSelezionati = new ObservableCollection<DatiAtleta>();

            // Built from MyEngine's race even when Load returned early because that race was null.
            AutoCategorie = CategoriaCheck.GetCollection(MyEngine.Instance.Gara);
            
            AutoCategorieDict = new Dictionary<string, CategoriaCheck>();
            foreach (var c in AutoCategorie)
            {
                AutoCategorieDict[c.Name] = c;
            }
        }
        public void OnPropertyChanged(string name)
        {
            PropertyChangedEventHandler handler = PropertyChanged;
            if (handler != null)
            {
                handler(this, new PropertyChangedEventArgs(name));
            }
        }

        /// <summary>
        /// Stops automation so the timer no longer fires and the UpdateData handler is detached
        /// once the window goes away; the sender and event arguments are unused there.
        /// </summary>
        private void Window_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            OnStopAutoClick(null, null);
        }

        private void Load()
        {
            // With no race loaded the combo boxes are left without items.
            if (MyEngine.Instance.Gara == null)
            {
                return;
            }

            cmbCategoria1.ItemsSource = MyEngine.Instance.Gara.Categorie.Values;
            cmbCategoria2.ItemsSource = MyEngine.Instance.Gara.Categorie.Values;
            cmbCategoria3.ItemsSource = MyEngine.Instance.Gara.Categorie.Values;

        }
        #endregion

        #region Schermo spezzato
        private void OnGridPlusClick(object sender, RoutedEventArgs e)
        {
            GridPosition += 10;
        }

        /// <summary>
        /// From 11 or below this goes back to 1 rather than to a negative or zero start.
        /// </summary>
        private void OnGridMinusClick(object sender, RoutedEventArgs e)
        {
            if (GridPosition <= 10 )
            {
                GridPosition = 1;
                return;
            }
            GridPosition -= 10;
        }

        /// <summary>
        /// Shows one ten-athlete page of the starting grid for the first selected category.
        /// </summary>
        private void OnGridClick(object sender, RoutedEventArgs e)
        {
            DatiCategoria categoria = cmbCategoria1.SelectedValue as DatiCategoria;
            if (categoria == null)
            {
                MessageBox.Show(MyEngine.Instance.LM.T("Selezionare una categoria"), "", MessageBoxButton.OK, MessageBoxImage.Warning);
                return;
            }

            var atleti = TVEngine.Instance.Gara.GetAtletiCategoria(categoria);

            // Converts the one-based GridPosition to a zero-based range: GridPosition 11 gives
            // position 10 and last 20.
            int position = GridPosition - 1;
            int last = position + 10;
            
            // A page that would start beyond the list is refused with a message showing how many
            // athletes exist; e.g. 8 athletes and GridPosition 11 gives position 10, which is
            // refused.
            if (position >= atleti.Count)
            {
                MessageBox.Show(MyEngine.Instance.LM.T("Massimo atleti disponibili: {0}", atleti.Count), "", MessageBoxButton.OK, MessageBoxImage.Warning);
                return;
            }

            MainWindow.ShowScreen(TVFunction.Grid, categoria, position, last, false);


        }

        /// <summary>
        /// Same paging as the grid, but over the category's ranking returned by GetPosizioni.
        /// </summary>
        private void OnResultClick(object sender, RoutedEventArgs e)
        {
            DatiCategoria categoria = cmbCategoria1.SelectedValue as DatiCategoria;
            if (categoria == null)
            {
                MessageBox.Show(MyEngine.Instance.LM.T("Selezionare una categoria"), "", MessageBoxButton.OK, MessageBoxImage.Warning);
                return;
            }

            var atleti = TVEngine.Instance.Gara.GetPosizioni(categoria, false);

            int position = GridPosition - 1;
            int last = position + 10;

            if (position >= atleti.Count)
            {
                MessageBox.Show(MyEngine.Instance.LM.T("Massimo atleti disponibili: {0}", atleti.Count), "", MessageBoxButton.OK, MessageBoxImage.Warning);
                return;
            }

            MainWindow.ShowScreen(TVFunction.Result, categoria, position, last);


        }
        #endregion

        #region Altre schermate
        private void OnClearScreenClick(object sender, RoutedEventArgs e)
        {
            MainWindow.ShowScreen(TVFunction.Clear);
        }

        private void OnPingClick(object sender, RoutedEventArgs e)
        {
            TVEngine.Instance.SendPing();
        }

        private void OnSyncClick(object sender, RoutedEventArgs e)
        {
            TVEngine.Instance.ApriGara();
        }

        private void OnClearClick(object sender, RoutedEventArgs e)
        {
            MainWindow.ShowScreen(TVFunction.Clear);
        }
        #endregion

        #region Cronometro
        private void OnShowClockClick(object sender, RoutedEventArgs e)
        {
            MainWindow.ShowScreen(TVFunction.Clock);
        }

        private void OnHideClockClick(object sender, RoutedEventArgs e)
        {
            MainWindow.ShowScreen(TVFunction.HideClock);
        }
        #endregion

        #region Atleti
        /// <summary>
        /// Replaces the athlete list with the chosen category's athletes ordered by
        /// OrdinaPettorale; clearing the selection leaves the previous list shown.
        /// </summary>
        private void cmbCategoria3_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            List<DatiAtleta> atleti = new List<DatiAtleta>();

            DatiCategoria categoria = cmbCategoria3.SelectedItem as DatiCategoria;
            if (categoria == null)
            {
                return;
            }

            atleti = MyEngine.Instance.Gara.GetAtletiCategoria(categoria);
            atleti.Sort(new OrdinaPettorale());

            lstAtleti.ItemsSource = atleti;
        }

        /// <summary>
        /// Double-click moves the highlighted athlete into the on-screen queue once only.
        /// </summary>
        private void lstAtleti_MouseDoubleClick(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            DatiAtleta atleta = lstAtleti.SelectedItem as DatiAtleta;
            if (atleta == null)
            {
                return;
            }

            if (!AtletiSelezionati.Contains(atleta))
            {
                AtletiSelezionati.Add(atleta);
            }

        }

        /// <summary>
        /// With an athlete highlighted in the queue only that one is removed; with nothing
        /// highlighted the whole queue is emptied.
        /// </summary>
        private void OnClearAtletiClick(object sender, RoutedEventArgs e)
        {
            DatiAtleta atleta = lstAtletiTV.SelectedItem as DatiAtleta;
            if (atleta == null)
            {
                AtletiSelezionati.Clear();
                return;
            }
            AtletiSelezionati.Remove(atleta);
        }
        #endregion 

        #region Cerca
        /// <summary>
        /// Matches the text against bib number, full name and club; names and clubs are compared in
        /// lower case, the bib as its plain digits.
        /// </summary>
        private void OnCercaClick(object sender, RoutedEventArgs e)
        {
            List<DatiAtleta> atleti = new List<DatiAtleta>();

            if (TVEngine.Instance.Gara == null)
            {
                return;
            }

            string filtro = txtCerca.Text;
            // Empty text leaves the current list untouched instead of listing every athlete.
            if (String.IsNullOrEmpty(txtCerca.Text))
            {
                return;
            }
            filtro = filtro.ToLowerInvariant();

            foreach (DatiAtleta atleta in TVEngine.Instance.Gara.Atleti.Values)
            {
                if (atleta.Pettorale.ToString().Contains(filtro)
                    || atleta.NomeCompleto.ToLowerInvariant().Contains(filtro)
                    || atleta.Societa.ToLowerInvariant().Contains(filtro))
                {
                    atleti.Add(atleta);
                }
            }

            lstAtleti.ItemsSource = atleti;
        }

        private void OnTxtCercaKeyDown(object sender, System.Windows.Input.KeyEventArgs e)
        {
            if (e.Key == System.Windows.Input.Key.Enter)
            {
                OnCercaClick(null, null);
            }
        }


        #endregion

        #region Mostra atleti
        private void OnShowAtletaClick(object sender, RoutedEventArgs e)
        {
            ShowAtleta(TVFunction.AthleteFinish);
        }

        private void OnShowStartAtletaClick(object sender, RoutedEventArgs e)
        {
            ShowAtleta(TVFunction.AthleteGrid);
        }

        private void OnShowNameAtletaClick(object sender, RoutedEventArgs e)
        {
            ShowAtleta(TVFunction.AthleteName);
        }

        /// <summary>
        /// Copies the queue into a new list so the screen receives the athletes selected at this
        /// moment, not the live collection.
        /// </summary>
        private void ShowAtleta(TVFunction function)
        {
            List<DatiAtleta> atleti = new List<DatiAtleta>();
            atleti.AddRange(AtletiSelezionati);

            MainWindow.ShowScreen(function, atleti);
        }
        #endregion

        #region Guest
        /// <summary>
        /// Removes the highlighted guest directly from the configuration's guest list; with nothing
        /// highlighted nothing happens.
        /// </summary>
        private void OnDeleteGuestClick(object sender, RoutedEventArgs e)
        {
            Guest guest = lstGuestTV.SelectedItem as Guest;
            if (guest == null)
            {
                return;
            }

            TVEngine.Instance.Configuration.Guests.Remove(guest);
        }

        private void OnAddGuestClick(object sender, RoutedEventArgs e)
        {
            GuestWindow gw = new GuestWindow();
            gw.Guest = new Guest();
            // The new guest is added only when the dialog returns true, so cancelling discards it.
            bool? result = gw.ShowDialog();
            if (result == true)
            {
                TVEngine.Instance.Configuration.Guests.Add(gw.Guest);
            }
        }

        private void OnShowGuestClick(object sender, RoutedEventArgs e)
        {
            Guest guest = lstGuestTV.SelectedItem as Guest;
            if (guest == null)
            {
                MessageBox.Show(MyEngine.Instance.LM.T("Selezionare un nome"), "", MessageBoxButton.OK, MessageBoxImage.Warning);
                return;
            }

            List<Guest> guests = new List<Guest>();
            guests.Add(guest);

            MainWindow.ShowScreen(TVFunction.Guest, guests);
        }

        /// <summary>
        /// The dialog edits the existing guest object in place, so the name and description are
        /// saved first and written back when the dialog returns false.
        /// </summary>
        private void lstGuestTV_MouseDoubleClick(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            Guest guest = lstGuestTV.SelectedItem as Guest;
            if (guest == null)
            {
                return;
            }

            GuestWindow gw = new GuestWindow();
            gw.Guest = guest;

            string name = guest.Name;
            string description = guest.Description;

            bool? result = gw.ShowDialog();
            if (result == false)
            {
                guest.Name = name;
                guest.Description = description;
            }
        }
        #endregion

        #region Automatismi
        /// <summary>
        /// The buttons swap enabled state so Start cannot be pressed again while running, which
        /// keeps OnUpdateData from being subscribed twice.
        /// </summary>
        private void OnStartAutoClick(object sender, RoutedEventArgs e)
        {
            cmdStart.IsEnabled = false;
            cmdStop.IsEnabled = true;
            LedAuto.Fill = System.Windows.Media.Brushes.DarkGreen;

            TVEngine.Instance.UpdateData += OnUpdateData;

            if (AutoTimer == null)
            {
                AutoTimer = new System.Timers.Timer();

                AutoTimer.Elapsed += OnAutoTimerElapsed;
                AutoTimer.Interval = 300; //3st al secondo
            }
            AutoTimer.Enabled = true;
        }

        /// <summary>
        /// Runs on a timer thread: splits scheduled athletes into those whose window has passed and
        /// those inside it, prunes the expired ones, caps the rest and then marshals the screen
        /// update to the dispatcher.
        /// </summary>
        private void OnAutoTimerElapsed(object sender, System.Timers.ElapsedEventArgs e)
        {
            var now = DateTime.UtcNow;

            List<DatiAtleta> toShow = new List<DatiAtleta>();
            List<DatiAtleta> toHide = new List<DatiAtleta>();
            lock (AutoAtleti)
            {
                foreach (var at in AutoAtleti.Values)
                {
                    // Athletes whose ShowTime is still ahead stay in the table untouched and are
                    // not shown yet; at exactly HideTime an athlete is still shown.
                    if (now < at.ShowTime)
                    {

                    }
                    else if (now > at.HideTime)
                    {
                        toHide.Add(at.Atleta);
                    }
                    else
                    {
                        toShow.Add(at.Atleta);
                    }
                   
                }

                // Expired entries are disposed before removal so each AutoTempi is released once
                // it leaves the table.
                foreach(var atleta in toHide)
                {
                    AutoTempi auto;
                    if (AutoAtleti.TryGetValue(atleta, out auto))
                    {
                        auto.Dispose();
                    }
                    AutoAtleti.Remove(atleta);
                }

                // Sorts with OrdinaAtletiShow and drops entries from the front until AutoShowMax
                // remain; with a maximum of 3 and 5 candidates, count is 2 and the first two are
                // removed.
                if (File.AutoShowMax > 0 && toShow.Count > File.AutoShowMax)
                {
                    toShow.Sort(new OrdinaAtletiShow(AutoAtleti));

                    int count = toShow.Count - File.AutoShowMax;
                    for (int i = 0; i < count; i++)
                    {
                        toShow.RemoveAt(0);
                    }
                }
            }

            // ShowScreen is called on every tick, even with an empty list, so the screen follows
            // the table as entries appear and expire.
            TVEngine.Instance.Dispatcher.Invoke(new Action(() =>
            {

                if (AutoShowMode == AutoShowMode.Finish)
                {
                    MainWindow.ShowScreen(TVFunction.AthleteFinish, toShow);
                }
                else
                {
                    // Split mode passes the configured radio point and the pass number reduced by
                    // one, the same zero-based pass used when matching messages.
                    MainWindow.ShowScreen(TVFunction.AthleteSplit, toShow, RadioPointAuto, RadioPointPassaggio - 1);
                }
            }));
        }

        /// <summary>
        /// Turns incoming timing updates into scheduled display windows according to the configured
        /// mode and activation; other message types are ignored.
        /// </summary>
        private void OnUpdateData(DatiAtleta atleta, Obterex.Net.DatiUpdate msg)
        {
            switch(msg.Type)
            {
                case Obterex.Net.NetUpdateType.RadioPoint:
                    // The expected code is the radio point plus 0x10000 times the zero-based pass:
                    // radio point 2 on pass 3 gives 2 + 65536 * 2 = 131074.
                    if (this.AutoShowMode == AutoShowMode.RadioPoint
                        && msg.RadioPoint == RadioPointAuto + 0x10000 * (RadioPointPassaggio - 1))
                    {
                        UpdateAutoAtleta(atleta, 0, AutoShowTime);
                    }

                    // Checked independently of the previous test, so one message can match both;
                    // the later call then overwrites the first schedule with the delayed one.
                    if (this.AutoShowActivation == AutoShowActivation.PreWarning 
                        && msg.RadioPoint == PreWarning)
                    {
                        UpdateAutoAtleta(atleta, DelayAutoShow, AutoShowTime);
                    }
                    break;
                case Obterex.Net.NetUpdateType.FinishLine:
                    if (this.AutoShowMode == AutoShowMode.Finish)
                    {
                        UpdateAutoAtleta(atleta, 0, AutoShowTime);
                    }
                    break;
            }
        }

        /// <summary>
        /// Also called from Window_Closing with null arguments; the timer is only disabled, so the
        /// next start reuses it.
        /// </summary>
        private void OnStopAutoClick(object sender, RoutedEventArgs e)
        {
            cmdStart.IsEnabled = true;
            cmdStop.IsEnabled = false;
            LedAuto.Fill = System.Windows.Media.Brushes.DarkRed;

            // Detaching here stops new athletes being scheduled, while entries already in
            // AutoAtleti stay until a later run prunes them.
            TVEngine.Instance.UpdateData -= OnUpdateData;

            if (AutoTimer != null)
            {
                AutoTimer.Enabled = false;
            }
        }

        /// <summary>
        /// Schedules or reschedules an athlete: null athletes, unknown categories and unchecked
        /// categories are ignored.
        /// </summary>
        private void UpdateAutoAtleta(DatiAtleta atleta, int delayStart, int showTime)
        {
            if (atleta == null)
            {
                return;
            }

            CategoriaCheck categoria;
            if (!AutoCategorieDict.TryGetValue(atleta.Categoria, out categoria))
            {
                return;
            }

            if (categoria.IsSelected == false)
            {
                return;
            }


            lock (AutoAtleti)
            {
                AutoTempi auto;
                // An athlete already in the table keeps the same entry, so a new trigger only
                // moves its window.
                if (!AutoAtleti.TryGetValue(atleta, out auto))
                {
                    auto = new AutoTempi();
                    auto.Atleta = atleta;
                    AutoAtleti[atleta] = auto;
                }
                var now = DateTime.UtcNow;

                // Times are UTC like the timer's comparison; delayStart 5 and showTime 10 at time
                // t give show at t+5 and hide at t+15.
                auto.ShowTime = now.AddSeconds(delayStart);
                auto.HideTime = now.AddSeconds(delayStart + showTime);
            }
        }
        #endregion
    }
}
