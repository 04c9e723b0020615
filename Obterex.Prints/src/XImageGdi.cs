// PDFsharp 6 (its Core build, the one for net48 and Mono) draws no System.Drawing image: the prints'
// GDI+ images (logos, flags, placeholders) go over to it as PNG.
using System.Drawing.Imaging;
using System.IO;
using PdfSharp.Drawing;

namespace Obterex.Prints
{
    static class XImageGdi
    {
        public static XImage FromGdiPlusImage(System.Drawing.Image image)
        {
            if (image == null) return null;
            var stream = new MemoryStream();
            image.Save(stream, ImageFormat.Png);
            stream.Position = 0;
            return XImage.FromStream(stream);
        }
    }
}
