/*
 * Edits a FrameTv for the TV output. The window is its own DataContext, so XAML bindings reach
 * Frame. It fills the function picker from TVFunction and both category pickers from the engine's
 * race categories. The user then lists a category's athletes, sorted with OrdinaPettorale, and
 * double-clicks them into Frame.Atleti. Frame must be assigned before the athlete handlers run,
 * because they dereference it without a null check.
 */
using Obterex.Engine.Compare;
using Obterex.Engine.Dati;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Input;

namespace Obterex.TV
{
    /// <summary>
    /// Logica di interazione per FrameTvWindow.xaml
    /// </summary>
    public partial class FrameTvWindow : Window, INotifyPropertyChanged
    {
        public event PropertyChangedEventHandler PropertyChanged;

        private FrameTv _Frame;
        public FrameTv Frame
        {
            get { return _Frame; }
            // Raising the change lets bindings that start at Frame re-read every field when a
            // different frame is assigned.
            set { _Frame = value; OnPropertyChanged("Frame"); }
        }

        public FrameTvWindow()
        {
            InitializeComponent();
            DataContext = this;
            // Limits the view time to the range from zero to five minutes.
            ViewTime.SetMinMax(new TimeSpan(0, 0, 0), new TimeSpan(0, 5, 0));
            cmbFunction.ItemsSource = Enum.GetValues(typeof(TVFunction));
            cmbCategoria.ItemsSource = MyEngine.Instance.Gara.Categorie.Values;
            cmbCategoriaAtleti.ItemsSource = MyEngine.Instance.Gara.Categorie.Values;
        }

        public void OnPropertyChanged(string name)
        {
            // Copying the handler to a local means a subscriber removed between the check and the
            // call cannot leave a null to invoke.
            var handler = PropertyChanged;
            if (handler != null)
            {
                handler.Invoke(this, new PropertyChangedEventArgs(name));
            }

        }

        private void Window_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {

        }

        private void lstAtleti_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            var atleta = lstAtleti.SelectedItem as DatiAtleta;
            if (atleta == null)
            {
                return;
            }

            // Only the three athlete functions accept athletes, and an athlete already present is
            // skipped, so a repeated double-click adds nothing. Any other function ignores the
            // double-click.
            switch (Frame.Function)
            {
                case TVFunction.AthleteFinish:
                case TVFunction.AthleteFinish2:
                case TVFunction.AthleteSplit:
                    {
                        if (!Frame.Atleti.Contains(atleta))
                        {
                            Frame.Atleti.Add(atleta);
                        }
                        break;
                    }
            }
        }

        private void cmbCategoria_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            List<DatiAtleta> atleti = new List<DatiAtleta>();
            // The selection is read from cmbCategoriaAtleti, and with nothing selected the current
            // list is left as it is.
            var categoria = cmbCategoriaAtleti.SelectedItem as DatiCategoria;
            if (categoria == null)
                return;
            atleti = MyEngine.Instance.Gara.GetAtletiCategoria(categoria);
            atleti.Sort(new OrdinaPettorale());
            lstAtleti.ItemsSource = atleti;
        }

        private void OnClearAtletiClick(object sender, RoutedEventArgs e)
        {
            Frame.Atleti.Clear();
        }

        private void OnArrivoAtletaClick(object sender, RoutedEventArgs e)
        {
            var atleta = lstAtletiTV.SelectedItem as DatiAtleta;
            if (atleta != null)
            {
                // Sets the race clock 15 seconds before the athlete's finish time: a finish at
                // 00:42:30 gives 00:42:15.
                Frame.RaceTime = atleta.TempoArrivo - new TimeSpan(0,0,15);
            }

        }
    }
}
