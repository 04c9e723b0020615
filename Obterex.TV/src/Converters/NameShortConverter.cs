/*
 * Formats a bound athlete as the upper-case surname followed by the first initial and a dot, and
 * yields an empty string for anything that is not an athlete.
 */
using Obterex.Engine.Dati;
using System;
using System.Globalization;
using System.Windows.Data;

namespace Obterex.TV.Converters
{
    public class NameShortConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            DatiAtleta atleta = value as DatiAtleta;
            if (atleta == null)
            {
                return "";
            }

            string name = "";
            // With surname "x" and first name "anna" the result is "X A."; with no first name it
            // is "X ." because the format always adds the space and dot.
            if (!string.IsNullOrEmpty(atleta.Nome) && atleta.Nome.Length >= 1)
            {
                name += atleta.Nome.ToUpperInvariant()[0];
            }
            return string.Format("{0} {1}.", atleta.Cognome.ToUpperInvariant(), name);
        }
        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return System.Windows.Data.Binding.DoNothing;
        }
    }
}
