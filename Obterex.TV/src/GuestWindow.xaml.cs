/*
 * Dialog that edits a Guest. The window is its own DataContext, so XAML bindings act on the Guest
 * property, and OK confirms the dialog.
 */
using System.ComponentModel;
using System.Windows;
using System.Windows.Controls;

namespace Obterex.TV
{
    /// <summary>
    /// Logica di interazione per GuestWindow.xaml
    /// </summary>
    public partial class GuestWindow : Window, INotifyPropertyChanged
    {
        public event PropertyChangedEventHandler PropertyChanged;

        private Guest _Guest;
        public Guest Guest
        {
            get { return _Guest; }
            // Assigning a new Guest raises the change, so bindings move to the new object.
            set { _Guest = value; OnPropertyChanged("Guest"); }
        }

        public GuestWindow()
        {
            InitializeComponent();
            DataContext = this;
        }

        public void OnPropertyChanged(string name)
        {
            var handler = PropertyChanged;
            if (handler != null)
            {
                handler.Invoke(this, new PropertyChangedEventArgs(name));
            }
        }

        private void OnOkClick(object sender, RoutedEventArgs e)
        {
            // With the window shown through ShowDialog, setting DialogResult closes it, and
            // ShowDialog returns true.
            DialogResult = true;
        }
    }
}
