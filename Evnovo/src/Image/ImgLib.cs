using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Reflection;

namespace Evnovo.Image
{
    public static class ImgLib
    {
        /// <summary>
        /// Creates an image object from a resource embedded in the given assembly.
        /// </summary>
        /// <param name="assembly">The Assembly with the manifest resources</param>
        /// <param name="resname">The name of the embedded resource</param>
        /// <returns>The resource Image</returns>
        public static System.Drawing.Image GetResImage(Assembly assembly, string resname)
        {
            // The resource stream is disposed when this method returns. GDI+ expects the source stream of
            // an Image to stay open for the image's lifetime, so the image is loaded from an in-memory copy.
            using (Stream Res = assembly.GetManifestResourceStream(resname))
            {
                var ms = new MemoryStream();
                Res.CopyTo(ms);
                ms.Position = 0;
                return System.Drawing.Image.FromStream(ms);
            }
        }

        /// <summary>
        /// Extracts the embedded resource image to the destination file name.
        /// </summary>
        /// <param name="assembly">The Assembly with the manifest resources</param>
        /// <param name="resname">The name of the embedded resource</param>
        /// <param name="dst">The destination file name, includes extension</param>
        public static void CreateResImageFile(Assembly assembly, string resname, string dst)
        {
            // The returned image is never disposed here.
            GetResImage(assembly, resname).Save(dst);
        }

        /// <summary>
        /// Creates an icon object from an icon embedded in the given assembly.
        /// </summary>
        /// <param name="assembly">The Assembly with the manifest resources</param>
        /// <param name="resname">The name of the embedded resource</param>
        /// <returns>The resource Icon</returns>
        public static Icon GetResIcon(Assembly assembly, string resname)
        {
            using (Stream res = assembly.GetManifestResourceStream(resname))
            {
                return new Icon(res);
            }
        }

        /// <summary>
        /// Convert the image to an image of Bmp file type
        /// </summary>
        /// <param name="source">Source file/path</param>
        /// <param name="dest">Destination file/path</param>
        /// <returns>true if successful, false otherwise</returns>
        public static bool ConvertToBmp(string source, string dest)
        {
            try
            {
                var b = new Bitmap(source);
                // The bitmap is loaded before the destination is deleted, so an unreadable source
                // leaves an existing destination untouched.
                if (File.Exists(dest)) { File.Delete(dest); }
                b.Save(dest, ImageFormat.Bmp);
            }
            catch
            {
                // Any failure is reported only as false, and the exception is discarded.
                return false;
            }
            return true;
        }
    }
}
