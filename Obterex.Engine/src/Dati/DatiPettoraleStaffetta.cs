/*
 * Saves one relay bib with its number, category and leg course names, written as a "pettorale"
 * element that holds the course names as a "percorsi" list; the XML constructor runs the default
 * one first so defaults are set before FromXml.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    public class DatiPettoraleStaffetta : DatiSalvaBase
    {
        [SaveXml]
        public int Pettorale { get; set; }
        [SaveXml]
        public string Categoria { get; set; }

        /// <summary>
        /// Percorsi di frazione dell'atleta
        /// </summary>
        [SaveXml]
        public List<string> Percorsi { get; private set; }

        public DatiPettoraleStaffetta()
            : base()
        {
            Pettorale = 0;
            Percorsi = new List<string>();
            Categoria = "";
        }

        internal DatiPettoraleStaffetta(XmlNode node)
            : this()
        {
            FromXml(node);
        }

        public override void FromXml(XmlNode data)
        {
            base.FromXml(data);
            Percorsi = GetListString("percorsi", data);
        }

        public override void ToXml(System.Xml.XmlWriter writer)
        {
            writer.WriteStartElement("pettorale");
            base.ToXml(writer);
            WriterArray(writer, "percorsi", Percorsi.ToArray(), Percorsi.Count);
            writer.WriteEndElement();
        }

        public override string ToString()
        {
            // D4 pads the bib to four digits, so bib 7 in category "M21" shows as "0007 - M21".
            return String.Format("{0:D4} - {1}", Pettorale, Categoria);
        }
    }
}
