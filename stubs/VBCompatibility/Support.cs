// Stand-in for the VB6 helper module Microsoft.VisualBasic.Compatibility.VB6.Support (not shipped by
// Mono): the members the programs call, working as VB6 did.
using System;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    public enum FormShowConstants { Modal = 1 }

    [StandardModule]
    public static class Support
    {
        /// <summary>VB6 Format: numbers as VB does; in a date style m is the month (minute only after h),
        /// n the minute.</summary>
        public static string Format(object expression, string style)
        {
            if (!(expression is DateTime date)) return Strings.Format(expression, style);
            var net = Regex.Replace(style, "m+|n+", t =>
            {
                var minute = t.Value[0] == 'n' || Regex.IsMatch(style.Substring(0, t.Index), "h[^a-z]*$")
                    || Regex.IsMatch(style.Substring(t.Index + t.Length), "^[^a-z]*s");
                return minute ? (t.Length > 1 ? "mm" : "m") : t.Value.ToUpperInvariant();
            });
            return date.ToString(net);
        }

        public static Font FontChangeName(Font currentFont, string name) => new Font(name, currentFont.Size, currentFont.Style, currentFont.Unit);

        public static Font FontChangeSize(Font currentFont, float size) => new Font(currentFont.FontFamily, size, currentFont.Style, GraphicsUnit.Point);

        public static Font FontChangeBold(Font currentFont, bool bold) => ChangeStyle(currentFont, FontStyle.Bold, bold);

        public static Font FontChangeItalic(Font currentFont, bool italic) => ChangeStyle(currentFont, FontStyle.Italic, italic);

        private static Font ChangeStyle(Font font, FontStyle style, bool on) => new Font(font, on ? font.Style | style : font.Style & ~style);

        public static double TwipsToPixelsX(double x)
        {
            using (var g = Graphics.FromHwnd(IntPtr.Zero))
                return x * g.DpiX / 1440;
        }

        public static string GetItemString(ListBox listBox, int index) => listBox.GetItemText(listBox.Items[index]);

        public static void ShowForm(Form form, int modal, Form ownerForm)
        {
            if (modal == (int)FormShowConstants.Modal) form.ShowDialog(ownerForm);
            else form.Show(ownerForm);
        }
    }
}
