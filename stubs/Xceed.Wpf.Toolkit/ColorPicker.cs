// Stand-in for the Extended WPF Toolkit's ColorPicker (Xceed.Wpf.Toolkit), which no registry serves:
// only what Obterex.TV uses, a drop-down list of its AvailableColors, each shown as a swatch.
using System.Collections.ObjectModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Markup;
using System.Windows.Media;

[assembly: XmlnsDefinition("http://schemas.xceed.com/wpf/xaml/toolkit", "Xceed.Wpf.Toolkit")]

namespace Xceed.Wpf.Toolkit
{
    public class ColorItem
    {
        public ColorItem(Color? color, string name)
        {
            Color = color;
            Name = name;
        }

        public Color? Color { get; set; }
        public string Name { get; set; }
    }

    public class ColorPicker : ComboBox
    {
        public ColorPicker()
        {
            ItemsSource = AvailableColors;
            var swatch = new FrameworkElementFactory(typeof(Border));
            swatch.SetValue(WidthProperty, 40.0);
            swatch.SetValue(HeightProperty, 14.0);
            swatch.SetBinding(Border.BackgroundProperty, new Binding("Color") { Converter = new ColorToBrush() });
            ItemTemplate = new DataTemplate { VisualTree = swatch };
        }

        public ObservableCollection<ColorItem> AvailableColors { get; } = new ObservableCollection<ColorItem>();

        class ColorToBrush : IValueConverter
        {
            public object Convert(object value, System.Type t, object p, System.Globalization.CultureInfo c)
                => value is Color col ? new SolidColorBrush(col) : Brushes.Transparent;
            public object ConvertBack(object value, System.Type t, object p, System.Globalization.CultureInfo c)
                => Binding.DoNothing;
        }
    }
}
