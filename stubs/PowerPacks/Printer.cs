// Stand-in for the VB6 Printer object of Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
// (not to be had): text, lines and pictures are laid out on a page as VB6 did and printed at EndDoc
// through a PrintDocument. Where the printer is not installed (Mono without CUPS printers cannot
// print at all), or VB6PRINTER_PNG_DIR is set, the page is written as a PNG file to that folder,
// else to vb6printer in the temp folder.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
{
    public enum ScaleModeConstants : short { vbTwips = 1, vbMillimeters = 6 }

    [StandardModule]
    public static class PrinterModule
    {
        /// <summary>One Printer for each installed printer.</summary>
        public static IEnumerable<Printer> Printers => PrinterSettings.InstalledPrinters.Cast<string>().Select(n => new Printer(n)).ToList();
    }

    public class Printer
    {
        private static readonly Graphics Measure = Graphics.FromImage(new Bitmap(1, 1));
        private readonly List<Action<Graphics, float>> page = new List<Action<Graphics, float>>();
        private short scaleMode = (short)ScaleModeConstants.vbTwips;
        private Font font = new Font("Arial", 10);

        public Printer() : this(new PrinterSettings().PrinterName) { }

        internal Printer(string deviceName) => DeviceName = deviceName;

        public string DeviceName { get; }

        /// <summary>A paper kind (9 is A4, 11 is A5); 0 keeps the printer's own paper.</summary>
        public short PaperSize { get; set; }

        public short ScaleMode { get => scaleMode; set { scaleMode = value; ScaleLeft = 0; } }
        public float ScaleLeft { get; set; }
        public float CurrentX { get; set; }
        public float CurrentY { get; set; }
        public short DrawWidth { get; set; } = 1;
        /// <summary>An OLE colour, as ColorTranslator.ToOle and RGB give.</summary>
        public int ForeColor { get; set; }

        public string FontName { get => font.Name; set => font = new Font(value, font.Size, font.Style); }
        public float FontSize { get => font.Size; set => font = new Font(font.FontFamily, value, font.Style); }
        public bool FontBold { get => font.Bold; set => SetStyle(FontStyle.Bold, value); }
        public bool FontItalic { get => font.Italic; set => SetStyle(FontStyle.Italic, value); }

        public float ScaleWidth => FromPoints(PageSize().Width);
        public float ScaleHeight => FromPoints(PageSize().Height);

        private void SetStyle(FontStyle style, bool on) => font = new Font(font, on ? font.Style | style : font.Style & ~style);

        private float UnitsPerInch => scaleMode == (short)ScaleModeConstants.vbMillimeters ? 25.4f : 1440f;
        private float ToPoints(float v) => v * 72f / UnitsPerInch;
        private float FromPoints(float v) => v * UnitsPerInch / 72f;

        public float TextWidth(string text)
        {
            lock (Measure) return FromPoints(Measure.MeasureString(text, font, PointF.Empty, Layout).Width * 72f / Measure.DpiX);
        }

        private float TextHeight => FromPoints(font.FontFamily.GetLineSpacing(font.Style) * font.SizeInPoints / font.FontFamily.GetEmHeight(font.Style));

        private static StringFormat Layout
        {
            get
            {
                var f = (StringFormat)StringFormat.GenericTypographic.Clone();
                f.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces;
                return f;
            }
        }

        /// <summary>Prints the text at CurrentX, CurrentY and moves to the start of the next line.</summary>
        public void Print(params object[] args)
        {
            Write(args);
            CurrentX = ScaleLeft;
            CurrentY += TextHeight;
        }

        /// <summary>Prints the text at CurrentX, CurrentY and moves CurrentX past it.</summary>
        public void Write(params object[] args)
        {
            var text = string.Concat(args);
            if (text.Length == 0) return;
            float x = ToPoints(CurrentX - ScaleLeft), y = ToPoints(CurrentY);
            var f = font;
            var color = ColorTranslator.FromOle(ForeColor);
            // Sized in page units: Mono turns points into pixels at 96 dpi whatever the surface.
            page.Add((g, k) =>
            {
                using (var b = new SolidBrush(color))
                using (var pageFont = new Font(f.FontFamily, f.SizeInPoints * k, f.Style, GraphicsUnit.World))
                    g.DrawString(text, pageFont, b, x * k, y * k, Layout);
            });
            CurrentX += TextWidth(text);
        }

        public void Line(float x1, float y1, float x2, float y2) => Line(false, x1, y1, false, x2, y2, ForeColor);

        /// <summary>A line from (x1, y1) to (x2, y2), each relative to the current point where its step
        /// flag is set; the current point becomes its end.</summary>
        public void Line(bool step1, float x1, float y1, bool step2, float x2, float y2, int color)
        {
            if (step1) { x1 += CurrentX; y1 += CurrentY; }
            if (step2) { x2 += x1; y2 += y1; }
            float px1 = ToPoints(x1 - ScaleLeft), py1 = ToPoints(y1), px2 = ToPoints(x2 - ScaleLeft), py2 = ToPoints(y2);
            var c = ColorTranslator.FromOle(color);
            var width = DrawWidth;
            page.Add((g, k) => { using (var pen = new Pen(c, width)) g.DrawLine(pen, px1 * k, py1 * k, px2 * k, py2 * k); });
            CurrentX = x2;
            CurrentY = y2;
        }

        public void PaintPicture(Image picture, float x, float y, float width, float height)
        {
            var copy = (Image)picture.Clone();
            var r = new RectangleF(ToPoints(x - ScaleLeft), ToPoints(y), ToPoints(width), ToPoints(height));
            page.Add((g, k) => g.DrawImage(copy, r.X * k, r.Y * k, r.Width * k, r.Height * k));
        }

        /// <summary>Prints the page laid out so far and starts a new document.</summary>
        public void EndDoc()
        {
            if (page.Count > 0)
            {
                var ops = page.ToArray();
                if (ToPrinter) PrintDocument(ops);
                else SavePng(ops, string.IsNullOrEmpty(PngFolder) ? Path.Combine(Path.GetTempPath(), "vb6printer") : PngFolder);
            }
            page.Clear();
            CurrentX = ScaleLeft;
            CurrentY = 0;
        }

        private static string PngFolder => Environment.GetEnvironmentVariable("VB6PRINTER_PNG_DIR");

        private bool ToPrinter => string.IsNullOrEmpty(PngFolder) && new PrinterSettings { PrinterName = DeviceName }.IsValid;

        /// <summary>Mono places text right only in the surface's own unit (pixels on a bitmap, points
        /// on a print job), so the page is drawn in that unit, k of them to a point.</summary>
        private static void Draw(Graphics g, GraphicsUnit unit, float k, Action<Graphics, float>[] ops)
        {
            g.PageUnit = unit;
            foreach (var op in ops) op(g, k);
        }

        private void PrintDocument(Action<Graphics, float>[] ops)
        {
            using (var doc = new PrintDocument())
            {
                doc.PrinterSettings.PrinterName = DeviceName;
                doc.DefaultPageSettings.PaperSize = Paper(doc.PrinterSettings);
                doc.PrintPage += (s, e) => Draw(e.Graphics, GraphicsUnit.Point, 1, ops);
                doc.Print();
            }
        }

        private static void SavePng(Action<Graphics, float>[] ops, string folder)
        {
            const float dpi = 150;
            Directory.CreateDirectory(folder);
            using (var bmp = new Bitmap((int)(A4.Width * dpi / 72), (int)(A4.Height * dpi / 72)))
            {
                bmp.SetResolution(dpi, dpi);
                using (var g = Graphics.FromImage(bmp))
                {
                    g.Clear(Color.White);
                    Draw(g, GraphicsUnit.Pixel, dpi / 72, ops);
                }
                bmp.Save(Path.Combine(folder, $"page-{DateTime.Now:yyyyMMdd-HHmmss}-{++pages}.png"));
            }
        }

        private static int pages;
        private static readonly SizeF A4 = new SizeF(8.27f * 72, 11.69f * 72);

        /// <summary>The paper of kind PaperSize where the printer has it, else the printer's own.</summary>
        private System.Drawing.Printing.PaperSize Paper(PrinterSettings settings) =>
            settings.PaperSizes.Cast<System.Drawing.Printing.PaperSize>().FirstOrDefault(p => p.RawKind == PaperSize && PaperSize != 0) ?? settings.DefaultPageSettings.PaperSize;

        /// <summary>The page in points: the printer's paper, A4 where the page goes to a PNG file.</summary>
        private SizeF PageSize()
        {
            if (!ToPrinter) return A4;
            var paper = Paper(new PrinterSettings { PrinterName = DeviceName });
            return new SizeF(paper.Width * 0.72f, paper.Height * 0.72f);
        }
    }
}
