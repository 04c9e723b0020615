/*
 * Writes text to a file chosen by the path's ending. Paths ending in "htm" get a minimal HTML
 * page, and every other path gets the text plus a line break, so ".html" falls into the plain-text
 * branch. The file is created or truncated before the ending is checked.
 */
using System;
using System.IO;
using System.Runtime.CompilerServices;

namespace Evnovo.Windows
{
    internal class SaveAs
    {
        internal static void Save(string path, string text)
        {
            FileStream fileStream = new FileStream(path, FileMode.Create, FileAccess.Write);
            if (path.ToLower().EndsWith("txt"))
            {
                StreamWriter streamWriter = new StreamWriter(fileStream);
                streamWriter.WriteLine(text);
                streamWriter.Flush();
                streamWriter.Close();
                return;
            }
            if (path.ToLower().EndsWith("htm"))
            {
                StreamWriter streamWriter2 = new StreamWriter(fileStream);
                streamWriter2.WriteLine("<html><head><title>Saved Error Message</title></head>");
                streamWriter2.WriteLine(string.Concat(new string[]
                {
                    "<body><p>",
                    text.Replace("========================================", "</p><hr /><p>").Replace("\r\n", "<br />").Replace("<p><br />", "<p>").Replace("<br /><p>", "<p>").Replace("<br />", "\r\n<br />"),
                    "</p>"
                }));
                streamWriter2.WriteLine("</body></html>");
                streamWriter2.Flush();
                streamWriter2.Close();
                return;
            }
            StreamWriter streamWriter3 = new StreamWriter(fileStream);
            streamWriter3.WriteLine(text);
            streamWriter3.Flush();
            streamWriter3.Close();
        }
    }
}
