// Stand-in for clsPDFCreator, the VB6-style PDF writer class the program's ExpPDF prints draw with
// (not to be had): the members the program calls, writing a real PDF file through PDFsharp.
// Places and sizes are in centimetres from the bottom-left corner of the page; font sizes in points.
// Fonts are found by PDFsharp's GlobalFontSettings.FontResolver, which the program sets.
using System;
using System.Collections.Generic;
using System.IO;
using PdfSharp.Drawing;
using PdfSharp.Pdf;

namespace Obterex.PDF
{
    public class clsPDFCreator
    {
        public enum pdfPaperSize { pdfA4, pdfUser }
        public enum pdfPageOrientation { pdfPortrait, pdfLandscape }
        public enum pdfTextAlign { pdfAlignLeft, pdfAlignRight, pdfCenter }
        public enum pdfFontStyle { pdfNormal, pdfBold, pdfItalic }
        public enum pdfPathOptions { Stroked }
        public enum pdfObjectType { pdfAllPages }
        public enum pdfColorSpace { pdfRGB }

        const double Pt = 72 / 2.54;

        public string Title = "";
        public pdfPaperSize PaperSize = pdfPaperSize.pdfA4;
        /// <summary>Page width and height in cm when PaperSize is pdfUser.</summary>
        public double PaperWidth, PaperHeight;
        public pdfPageOrientation Orientation = pdfPageOrientation.pdfPortrait;
        /// <summary>Kept for the callers; PDFsharp compresses the streams itself.</summary>
        public bool EncodeASCII85;

        readonly PdfDocument document = new PdfDocument();
        readonly Dictionary<string, KeyValuePair<string, XFontStyleEx>> fonts = new Dictionary<string, KeyValuePair<string, XFontStyleEx>>();
        readonly Dictionary<string, XImage> images = new Dictionary<string, XImage>();
        readonly List<Action<XGraphics>> allPages = new List<Action<XGraphics>>();
        string file;
        XGraphics gfx;
        bool recording;
        XPen pen = new XPen(XColors.Black, 1);
        XPoint pos;
        double pageHeight;

        /// <summary>Takes the file the PDF goes to; false when it cannot be written (e.g. open in a viewer).</summary>
        public bool InitPDFFile(string fileName)
        {
            try
            {
                using (new FileStream(fileName, FileMode.Create, FileAccess.Write)) { }
            }
            catch (Exception)
            {
                return false;
            }
            file = fileName;
            document.Info.Title = Title ?? "";
            return true;
        }

        /// <summary>Pages begun so far; the number of the current page.</summary>
        public int Pages
        {
            get { return document.PageCount; }
        }

        public void BeginPage()
        {
            if (gfx != null) EndPage();
            PdfPage page = document.AddPage();
            double w = PaperSize == pdfPaperSize.pdfUser ? PaperWidth : 21, h = PaperSize == pdfPaperSize.pdfUser ? PaperHeight : 29.7;
            if (Orientation == pdfPageOrientation.pdfLandscape) { double t = w; w = h; h = t; }
            page.Width = XUnit.FromCentimeter(w);
            page.Height = XUnit.FromCentimeter(h);
            pageHeight = h;
            gfx = XGraphics.FromPdfPage(page);
        }

        public void EndPage()
        {
            if (gfx != null) gfx.Dispose();
            gfx = null;
        }

        /// <summary>What is drawn from here to EndObject goes on every page of the file.</summary>
        public void StartObject(string name, pdfObjectType type)
        {
            recording = true;
        }

        public void EndObject()
        {
            recording = false;
        }

        /// <summary>Closes the last page, puts the all-pages objects on each page and writes the file.</summary>
        public void ClosePDFFile()
        {
            EndPage();
            foreach (PdfPage page in document.Pages)
                using (XGraphics g = XGraphics.FromPdfPage(page, XGraphicsPdfPageOptions.Append))
                    foreach (Action<XGraphics> a in allPages) a(g);
            document.Save(file);
        }

        public void LoadFont(string name, string family, pdfFontStyle style)
        {
            fonts[name] = new KeyValuePair<string, XFontStyleEx>(family, style == pdfFontStyle.pdfBold ? XFontStyleEx.Bold : style == pdfFontStyle.pdfItalic ? XFontStyleEx.Italic : XFontStyleEx.Regular);
        }

        XFont Font(string name, double size)
        {
            KeyValuePair<string, XFontStyleEx> f = fonts[name];
            return new XFont(f.Key, size, f.Value);
        }

        /// <summary>Loads a BMP, PNG or JPEG file under a name; a file that is not there loads nothing.</summary>
        public void LoadImgFromBMPFile(string name, string fileName, pdfColorSpace colorSpace = pdfColorSpace.pdfRGB)
        {
            if (File.Exists(fileName)) images[name] = XImage.FromFile(fileName);
        }

        /// <summary>Draws a loaded image with its top-left corner at (x, y), w wide and h high; a name not loaded draws nothing.</summary>
        public void DrawImg(string name, double x, double y, double w, double h)
        {
            XImage img;
            if (!images.TryGetValue(name, out img)) return;
            Draw(g => g.DrawImage(img, x * Pt, Top(y), w * Pt, h * Pt));
        }

        /// <summary>Writes text on its baseline at y; x is its left end, right end or centre by align.</summary>
        public void DrawText(double x, double y, string text, string fontName, double size, pdfTextAlign align = pdfTextAlign.pdfAlignLeft, double rotation = 0)
        {
            XFont font = Font(fontName, size);
            XStringFormat format = align == pdfTextAlign.pdfAlignRight ? XStringFormats.BaseLineRight : align == pdfTextAlign.pdfCenter ? XStringFormats.BaseLineCenter : XStringFormats.BaseLineLeft;
            Draw(g =>
            {
                XGraphicsState state = g.Save();
                if (rotation != 0) g.RotateAtTransform(-rotation, new XPoint(x * Pt, Top(y)));
                g.DrawString(text ?? "", font, XBrushes.Black, x * Pt, Top(y), format);
                g.Restore(state);
            });
        }

        /// <summary>Width in cm of the text in a loaded font.</summary>
        public double Length(string text, string fontName, double size)
        {
            XGraphics g = gfx ?? XGraphics.CreateMeasureContext(new XSize(595, 842), XGraphicsUnit.Point, XPageDirection.Downwards);
            return g.MeasureString(text ?? "", Font(fontName, size)).Width / Pt;
        }

        public void SetLineWidth(double width)
        {
            pen = new XPen(pen.Color, width * Pt);
        }

        /// <summary>Line colour as a VB RGB value (red in the low byte).</summary>
        public void SetColorStroke(int rgb)
        {
            pen = new XPen(XColor.FromArgb(rgb & 255, (rgb >> 8) & 255, (rgb >> 16) & 255), pen.Width);
        }

        public void MoveTo(double x, double y)
        {
            pos = new XPoint(x, y);
        }

        public void LineTo(double x, double y, pdfPathOptions options = pdfPathOptions.Stroked)
        {
            XPoint from = pos;
            XPen p = pen;
            Draw(g => g.DrawLine(p, from.X * Pt, Top(from.Y), x * Pt, Top(y)));
            pos = new XPoint(x, y);
        }

        /// <summary>Outlines a rectangle whose bottom-left corner is (x, y).</summary>
        public void Rectangle(double x, double y, double w, double h, pdfPathOptions options = pdfPathOptions.Stroked)
        {
            XPen p = pen;
            Draw(g => g.DrawRectangle(p, x * Pt, Top(y + h), w * Pt, h * Pt));
        }

        double Top(double y)
        {
            return (pageHeight - y) * Pt;
        }

        void Draw(Action<XGraphics> a)
        {
            if (recording) allPages.Add(a);
            else a(gfx);
        }
    }
}
