/*
 * Base class that raises PropertyChanged on request, copying the handler to a local before testing
 * it for null.
 */
using System.ComponentModel;

namespace Obterex.TV
{
   public class BaseNotification: INotifyPropertyChanged
   {
      public event PropertyChangedEventHandler PropertyChanged;

      public void OnPropertyChanged(string name)
      {
         var h = this.PropertyChanged;
         if (h != null)
            h(this, new PropertyChangedEventArgs(name));
      }
   }
}
