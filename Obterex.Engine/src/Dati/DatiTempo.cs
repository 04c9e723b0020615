using System;
using System.Globalization;
using System.Xml;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// A time taken at the finish (Crono, Start), with the bib it belongs to; saved as
    /// &lt;t i="id" p="bib" s="time"/&gt;.
    /// </summary>
    public class DatiTempo
    {
        public int Id { get; private set; }
        public int Pettorale { get; set; }
        public TimeSpan Tempo { get; set; }

        /// <summary>A new time has no bib yet: -4, as for a missing bib when read back.</summary>
        public DatiTempo(int id)
        {
            Id = id;
            Pettorale = -4;
        }

        public void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("t");
            writer.WriteAttributeString("i", Id.ToString(CultureInfo.InvariantCulture));
            writer.WriteAttributeString("p", Pettorale.ToString(CultureInfo.InvariantCulture));
            writer.WriteAttributeString("s", Utils.Instance.TsToString(Tempo, true));
            writer.WriteEndElement();
        }
    }
}
