using System.Text;
using System.Xml;

namespace Obterex.Impex
{
    /// <summary>
    /// Base of the XML exporters.
    /// </summary>
    public class ExportBase
    {
        /// <summary>
        /// An indented UTF-8 writer on the file, which is created or overwritten.
        /// </summary>
        protected XmlWriter GetWriter(string file)
        {
            return XmlWriter.Create(file, new XmlWriterSettings { Indent = true, Encoding = new UTF8Encoding(false) });
        }
    }
}
