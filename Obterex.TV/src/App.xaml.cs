using System.Windows;
using System.Windows.Threading;

namespace Obterex.TV
{
    /// <summary>
    /// Logica di interazione per App.xaml
    /// </summary>
    public partial class App : Application
    {
    }
}
