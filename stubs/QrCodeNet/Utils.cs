// Stand-in for Gma.QrCodeNet.Utils, the QR helper the programs call (not to be had): the code is
// made by QRCoder.
using System.Drawing;
using QRCoder;

namespace Gma.QrCodeNet
{
    public class Utils
    {
        public static Utils Instance { get; } = new Utils();

        /// <summary>A black-on-white QR code of the text, 4 pixels a module, with the quiet zone.</summary>
        public Image GetImage(string text)
        {
            using (var generator = new QRCodeGenerator())
            using (var data = generator.CreateQrCode(text, QRCodeGenerator.ECCLevel.M))
            using (var code = new QRCode(data))
                return code.GetGraphic(4);
        }
    }
}
