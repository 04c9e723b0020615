/*
 * Describes one positioned picture as a name plus X, Y, W and H. The picture is loaded on the
 * first read of Image and cached until a change to ResImage or ImageName, ResetCache or Copy
 * clears it. The name is read as an embedded resource when ResImage is true, otherwise as a file
 * path.
 */
using Obterex.Engine.Attributes;
using Obterex.Engine.Dati;
using System.Drawing;

namespace Obterex.Prints
{
    public class IOCImage : DatiSalvaBase
    {
        [SaveXml]
        public bool ResImage { get { return _ResImage; } set { _ResImage = value; _Image = null; } }
        private bool _ResImage = false;

        [SaveXml]
        public string ImageName { get { return _ImageName; } set { _ImageName = value; _Image = null; } }
        private string _ImageName;

        private Image _Image;

        [SaveXml]
        public double X { get; set; }
        [SaveXml]
        public double Y { get; set; }
        [SaveXml]
        public double W { get; set; }
        [SaveXml]
        public double H { get; set; }

        internal Image Image
        {
            get
            {
                if (_Image == null)
                {
                    try
                    {
                        if (ResImage)
                            _Image = Evnovo.Image.ImgLib.GetResImage(GetType().Assembly, ImageName);
                        else
                            _Image = Image.FromFile(ImageName);
                    }
                    catch
                    {
                        // Any failure while loading, such as a missing resource or file, yields a
                        // 1x1 transparent bitmap. It is cached like a real image, so loading is
                        // not retried until the cache is cleared.
                        Bitmap bitmap = new Bitmap(1, 1);
                        bitmap.SetPixel(0, 0, Color.Transparent);
                        _Image = bitmap;
                    }
                }
                return _Image;
            }
        }

        public IOCImage()
        {
            // Goes through the setter, so a new instance starts in resource mode even though the
            // field defaults to false.
            ResImage = true;
        }

        public void Copy(IOCImage source)
        {
            ResImage = source.ResImage;
            ImageName = source.ImageName;
            X = source.X;
            Y = source.Y;
            H = source.H;
            W = source.W;

            _Image = null;
        }

        public void ResetCache()
        {
            _Image = null;
        }
    }
}
