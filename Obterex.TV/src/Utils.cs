/*
 * Formats durations as text according to the configured time format, fills a color picker
 * collection with a fixed palette, builds paths to per-user files under the roaming
 * application-data folder, and runs pending UI dispatcher work. A XAML markup extension then
 * passes its literal text through MyEngine.Instance.LM.T when the XAML is loaded. Utils keeps no
 * state of its own apart from its single static instance. TsToString reads the engine
 * configuration on every call, so a change to the time format applies to the next string it
 * produces.
 */
using System;
using System.Collections.ObjectModel;
using System.Globalization;
using System.IO;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;
using Xceed.Wpf.Toolkit;

namespace Obterex.TV
{
    /// <summary>
    /// Singleton helper: the constructor is private, so every caller goes through Instance.
    /// </summary>
    public class Utils
    {
        public static readonly Utils Instance = new Utils();
        private Utils()
        {
        }

        /// <summary>
        /// Reads the format on each call rather than caching it, so the result always follows the
        /// current configuration.
        /// </summary>
        public string TsToString(TimeSpan ts)
        {
            switch (TVEngine.Instance.Configuration.TimeFormat)
            {
                // Hours are folded into the minutes field and tenths are truncated, not rounded:
                // 1h 5m 7.891s gives 65 minutes, 7 seconds and floor(891 / 100.0) = 8, so the
                // result is "65:07.8".
                case TimeFormat.MM_SS_D:
                    return string.Format(CultureInfo.InvariantCulture, "{0:D2}:{1:D2}.{2:D1}",
                        ts.Hours * 60 + ts.Minutes,
                        ts.Seconds,
                        (int)Math.Floor(ts.Milliseconds / 100.0));
                // Same minute folding without the fraction: 1h 5m 7.891s gives "65:07".
                case TimeFormat.MM_SS:
                    return string.Format(CultureInfo.InvariantCulture, "{0:D2}:{1:D2}",
                        ts.Hours * 60 + ts.Minutes,
                        ts.Seconds);
                // Any other format value falls back to hours:minutes:seconds, with hours unpadded,
                // so 1h 5m 7.891s gives "1:05:07".
                default:
                    return string.Format(CultureInfo.InvariantCulture, "{0}:{1:D2}:{2:D2}",
                        ts.Hours,
                        ts.Minutes,
                        ts.Seconds);
            }
        }

        /// <summary>
        /// Appends to the caller's collection without clearing it, so calling this twice on the
        /// same list duplicates every entry. The order of the Add calls is the order the items
        /// appear in the list.
        /// </summary>
        public void AddColorsList(ObservableCollection<ColorItem> list)
        {
            // Every entry gets an empty name, so only the color value tells entries apart.
            list.Add(new ColorItem(Colors.White, ""));
            list.Add(new ColorItem(Color.FromRgb(0, 0, 0), ""));
            list.Add(new ColorItem(Color.FromRgb(238, 236, 225), ""));
            list.Add(new ColorItem(Color.FromRgb(31, 73, 125), ""));
            list.Add(new ColorItem(Color.FromRgb(79, 129, 189), ""));
            list.Add(new ColorItem(Color.FromRgb(192, 80, 77), ""));
            list.Add(new ColorItem(Color.FromRgb(155, 187, 89), ""));
            list.Add(new ColorItem(Color.FromRgb(128, 100, 162), ""));
            list.Add(new ColorItem(Color.FromRgb(75, 172, 198), ""));
            list.Add(new ColorItem(Color.FromRgb(247, 150, 70), ""));

            // Transparent appears at several points in the sequence, and some RGB values repeat,
            // for example 127,127,127. Each call to Add creates a separate item, so those repeats
            // stay in the list.
            list.Add(new ColorItem(Colors.Transparent, ""));
            list.Add(new ColorItem(Color.FromRgb(242, 242, 242), ""));
            list.Add(new ColorItem(Color.FromRgb(127, 127, 127), ""));
            list.Add(new ColorItem(Color.FromRgb(221, 217, 195), ""));
            list.Add(new ColorItem(Color.FromRgb(198, 217, 240), ""));
            list.Add(new ColorItem(Color.FromRgb(219, 229, 241), ""));
            list.Add(new ColorItem(Color.FromRgb(242, 220, 219), ""));
            list.Add(new ColorItem(Color.FromRgb(235, 241, 221), ""));
            list.Add(new ColorItem(Color.FromRgb(229, 224, 236), ""));
            list.Add(new ColorItem(Color.FromRgb(219, 238, 243), ""));
            list.Add(new ColorItem(Color.FromRgb(253, 234, 218), ""));
            list.Add(new ColorItem(Colors.Transparent, ""));
            list.Add(new ColorItem(Color.FromRgb(216, 216, 216), ""));
            list.Add(new ColorItem(Color.FromRgb(89, 89, 89), ""));
            list.Add(new ColorItem(Color.FromRgb(196, 189, 151), ""));
            list.Add(new ColorItem(Color.FromRgb(141, 179, 226), ""));
            list.Add(new ColorItem(Color.FromRgb(184, 204, 228), ""));
            list.Add(new ColorItem(Color.FromRgb(229, 185, 183), ""));
            list.Add(new ColorItem(Color.FromRgb(215, 227, 188), ""));
            list.Add(new ColorItem(Color.FromRgb(204, 193, 217), ""));
            list.Add(new ColorItem(Color.FromRgb(183, 221, 232), ""));
            list.Add(new ColorItem(Color.FromRgb(251, 213, 181), ""));
            list.Add(new ColorItem(Colors.Transparent, ""));
            list.Add(new ColorItem(Color.FromRgb(191, 191, 191), ""));
            list.Add(new ColorItem(Color.FromRgb(63, 63, 63), ""));
            list.Add(new ColorItem(Color.FromRgb(147, 137, 83), ""));
            list.Add(new ColorItem(Color.FromRgb(84, 141, 212), ""));
            list.Add(new ColorItem(Color.FromRgb(149, 179, 215), ""));
            list.Add(new ColorItem(Color.FromRgb(217, 150, 148), ""));
            list.Add(new ColorItem(Color.FromRgb(195, 214, 155), ""));
            list.Add(new ColorItem(Color.FromRgb(178, 162, 199), ""));
            list.Add(new ColorItem(Color.FromRgb(146, 205, 220), ""));
            list.Add(new ColorItem(Color.FromRgb(250, 192, 143), ""));
            list.Add(new ColorItem(Colors.Transparent, ""));
            list.Add(new ColorItem(Color.FromRgb(165, 165, 165), ""));
            list.Add(new ColorItem(Color.FromRgb(38, 38, 38), ""));
            list.Add(new ColorItem(Color.FromRgb(73, 68, 41), ""));
            list.Add(new ColorItem(Color.FromRgb(23, 54, 93), ""));
            list.Add(new ColorItem(Color.FromRgb(54, 96, 146), ""));
            list.Add(new ColorItem(Color.FromRgb(149, 55, 52), ""));
            list.Add(new ColorItem(Color.FromRgb(118, 146, 60), ""));
            list.Add(new ColorItem(Color.FromRgb(95, 73, 122), ""));
            list.Add(new ColorItem(Color.FromRgb(49, 133, 155), ""));
            list.Add(new ColorItem(Color.FromRgb(227, 108, 9), ""));
            list.Add(new ColorItem(Colors.Transparent, ""));
            list.Add(new ColorItem(Color.FromRgb(127, 127, 127), ""));
            list.Add(new ColorItem(Color.FromRgb(12, 12, 12), ""));
            list.Add(new ColorItem(Color.FromRgb(29, 27, 16), ""));
            list.Add(new ColorItem(Color.FromRgb(15, 36, 62), ""));
            list.Add(new ColorItem(Color.FromRgb(36, 64, 97), ""));
            list.Add(new ColorItem(Color.FromRgb(99, 36, 35), ""));
            list.Add(new ColorItem(Color.FromRgb(79, 97, 40), ""));
            list.Add(new ColorItem(Color.FromRgb(63, 49, 81), ""));
            list.Add(new ColorItem(Color.FromRgb(32, 88, 103), ""));
            list.Add(new ColorItem(Color.FromRgb(151, 72, 6), ""));

            list.Add(new ColorItem(Colors.Transparent, ""));
            list.Add(new ColorItem(Color.FromRgb(192, 0, 0), ""));
            list.Add(new ColorItem(Color.FromRgb(255, 0, 0), ""));
            list.Add(new ColorItem(Color.FromRgb(255, 192, 0), ""));
            list.Add(new ColorItem(Color.FromRgb(255, 255, 0), ""));
            list.Add(new ColorItem(Color.FromRgb(146, 208, 80), ""));
            list.Add(new ColorItem(Color.FromRgb(0, 176, 80), ""));
            list.Add(new ColorItem(Color.FromRgb(0, 176, 240), ""));
            list.Add(new ColorItem(Color.FromRgb(0, 112, 192), ""));
            list.Add(new ColorItem(Color.FromRgb(0, 32, 96), ""));
            list.Add(new ColorItem(Color.FromRgb(112, 48, 160), ""));
            // Magenta is the last entry added.
            list.Add(new ColorItem(Colors.Magenta, ""));
        }

        /// <summary>
        /// Returns a full path for the given name inside a fixed subfolder of the roaming
        /// application-data folder. The file itself is not created or checked.
        /// </summary>
        public string GetUserFile(string name)
        {
            var path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
            path = Path.Combine(path, "Evnovo\\TV");
            // CreateDirectory also creates any missing parent folders. Any failure is swallowed,
            // so the path is returned even when the folder could not be created, and the error
            // only shows up when the caller opens the file.
            try
            {
                if (!Directory.Exists(path))
                    Directory.CreateDirectory(path);
            }
            catch
            { }
            return Path.Combine(path, name);
        }

        /// <summary>
        /// Invoke is synchronous. It returns only after the dispatcher has reached Background
        /// priority, which means work queued at higher priorities, such as input and rendering, has
        /// run first. This lets the window repaint in the middle of a long operation on the UI
        /// thread. Application.Current must exist for this call.
        /// </summary>
        public void DoEvents()
        {
            Application.Current.Dispatcher.Invoke(System.Windows.Threading.DispatcherPriority.Background,
                new Action(delegate { }));
        }
    }

    /// <summary>
    /// XAML markup extension: the text comes from the positional constructor argument, and the
    /// string shown is whatever the lookup returns.
    /// </summary>
    [System.Windows.Markup.MarkupExtensionReturnType(typeof(string))]
    [System.Windows.Markup.ContentProperty("Text")]
    public class Translate : System.Windows.Markup.MarkupExtension
    {
        public string Text { get; private set; }
        public Translate(string text)
        {
            this.Text = text;
        }

        /// <summary>
        /// Runs once for each place the extension is used, when that XAML is loaded. Later changes
        /// made behind MyEngine.Instance are not pushed to values that are already shown.
        /// </summary>
        public override object ProvideValue(IServiceProvider serviceProvider)
        {
            return MyEngine.Instance.LM.T(this.Text);
        }
    }
}
