/*
 * Turns a bound athlete into the upper-case category label shown on screen. It looks the athlete's
 * category up in the current race and falls back to the athlete's own category text when there is
 * no race or no match.
 */
using Obterex.Engine.Dati;
using System;
using System.Globalization;
using System.Windows.Data;

namespace Obterex.TV.Converters
{
    public class CategoriaConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            DatiAtleta atleta = value as DatiAtleta;
            if (atleta == null)
            {
                return "";
            }

            if (MyEngine.Instance.Gara == null)
            {
                return atleta.Categoria.ToUpperInvariant();
            }

            DatiCategoria cat = MyEngine.Instance.Gara.GetCategoria(atleta.Categoria);
            if (cat == null)
            {
                return atleta.Categoria.ToUpperInvariant();
            }

            int i = 0;
            // A short name that parses as a whole number, such as "12", gives way to the full
            // category name; any other short name is shown as is.
            if (int.TryParse(cat.NomeBreve, out i))
            {
                return cat.Nome.ToUpperInvariant();
            }

            return cat.NomeBreve.ToUpperInvariant();
        }
        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return System.Windows.Data.Binding.DoNothing;
        }
    }
}
