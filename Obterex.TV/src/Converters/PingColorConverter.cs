/*
 * Maps a connection status to the brush used for its indicator. Connected is dark green and
 * Testing is dark orange; NotConnected and any other value are dark red.
 */
using System;
using System.Globalization;
using System.Windows.Data;
using System.Windows.Media;

namespace Obterex.TV.Converters
{
    public class PingColorConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // A direct unboxing cast, so a null or non-PingStatus value throws here instead of
            // reaching the default colour.
            PingStatus status = (PingStatus)value;
            switch (status)
            {
                case PingStatus.Connected:
                    return Brushes.DarkGreen;
                case PingStatus.Testing:
                    return Brushes.DarkOrange;
                case PingStatus.NotConnected:
                default:
                    return Brushes.DarkRed;
            }
        }
        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return System.Windows.Data.Binding.DoNothing;
        }
    }
}
