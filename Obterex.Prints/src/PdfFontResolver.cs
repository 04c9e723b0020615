// Font resolver for PDFsharp 6, which under Mono finds no system font by itself. It reads the family
// and style names of the installed TrueType files and answers each family asked for; a family that
// is not installed takes its stand-in (Arial, Arial Unicode MS: Liberation Sans; Arial Narrow:
// Liberation Sans Narrow), any other Liberation Sans, then DejaVu Sans.
// Programs that write PDFs call PdfFontResolver.Install() once at start.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using PdfSharp.Fonts;

namespace Obterex.Prints
{
    public class PdfFontResolver : IFontResolver
    {
        static readonly Dictionary<string, string> StandIns = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            { "Arial", "Liberation Sans" }, { "Arial Unicode MS", "Liberation Sans" }, { "Arial Narrow", "Liberation Sans Narrow" },
        };
        static readonly string[] PlainStyles = { "regular", "bold", "italic", "oblique", "book", "normal", "roman" };

        /// <summary>Face files by "family|bold|italic", lower case.</summary>
        readonly Dictionary<string, string> faces = new Dictionary<string, string>();

        /// <summary>Sets this resolver as PDFsharp's, unless one is set already.</summary>
        public static void Install()
        {
            if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new PdfFontResolver();
        }

        PdfFontResolver()
        {
            string home = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile);
            var dirs = new[] { "/usr/share/fonts", "/usr/local/share/fonts", Path.Combine(home, ".fonts"),
                Path.Combine(home, ".local/share/fonts"), Environment.GetFolderPath(Environment.SpecialFolder.Fonts) };
            foreach (string dir in dirs.Where(d => d != "" && Directory.Exists(d)))
                foreach (string file in Directory.EnumerateFiles(dir, "*", SearchOption.AllDirectories))
                    if (file.EndsWith(".ttf", StringComparison.OrdinalIgnoreCase))
                        try { Add(file); } catch (Exception) { }
        }

        /// <summary>Reads the font's English (Windows platform) family and style names.</summary>
        void Add(string file)
        {
            using (var r = new BinaryReader(File.OpenRead(file)))
            {
                Func<int> u16 = () => (r.ReadByte() << 8) | r.ReadByte();
                r.BaseStream.Position = 4;
                int tables = u16();
                for (int i = 0; i < tables; i++)
                {
                    r.BaseStream.Position = 12 + 16 * i;
                    if (Encoding.ASCII.GetString(r.ReadBytes(4)) != "name") continue;
                    r.BaseStream.Position += 4;
                    long table = ((long)u16() << 16) | (uint)u16();
                    r.BaseStream.Position = table + 2;
                    int count = u16(), strings = u16();
                    string family = null, style = null;
                    for (int n = 0; n < count; n++)
                    {
                        r.BaseStream.Position = table + 6 + 12 * n;
                        int platform = u16(), encoding = u16(), language = u16(), id = u16(), length = u16(), offset = u16();
                        if (platform != 3 || language != 0x409 || (id != 1 && id != 2)) continue;
                        r.BaseStream.Position = table + strings + offset;
                        string text = Encoding.BigEndianUnicode.GetString(r.ReadBytes(length));
                        if (id == 1) family = text; else style = text;
                    }
                    if (family == null || style == null) return;
                    string[] words = style.ToLowerInvariant().Split(' ');
                    if (!words.All(PlainStyles.Contains)) return;
                    string key = Key(family, words.Contains("bold"), words.Contains("italic") || words.Contains("oblique"));
                    if (!faces.ContainsKey(key)) faces[key] = file;
                    return;
                }
            }
        }

        static string Key(string family, bool bold, bool italic) => family.ToLowerInvariant() + "|" + bold + "|" + italic;

        public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic)
        {
            StandIns.TryGetValue(familyName, out string standIn);
            foreach (string family in new[] { familyName, standIn, "Liberation Sans", "DejaVu Sans" }.Where(f => f != null))
            {
                if (faces.TryGetValue(Key(family, isBold, isItalic), out string file)) return new FontResolverInfo(file);
                if (faces.TryGetValue(Key(family, isBold, false), out file)) return new FontResolverInfo(file, false, isItalic);
                if (faces.TryGetValue(Key(family, false, false), out file)) return new FontResolverInfo(file, isBold, isItalic);
            }
            return null;
        }

        public byte[] GetFont(string faceName) => File.ReadAllBytes(faceName);
    }
}
