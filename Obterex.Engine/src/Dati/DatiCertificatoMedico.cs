/*
 * Holds a medical certificate's Tipo, Tessera and Data, each marked SaveXml for the base class's
 * XML handling; it is read from an XmlNode through FromXml and written by wrapping the base output
 * in a cer element.
 */
using Obterex.Engine.Attributes;
using Obterex.Engine.Enums;
using System;
using System.Xml;

namespace Obterex.Engine.Dati
{
    public class DatiCertificatoMedico : DatiSalvaBase
    {
        [SaveXml]
        public CertificatoType Tipo { get; set; }
        [SaveXml]
        public string Tessera { get; set; }
        [SaveXml]
        public DateTime Data { get; set; }

        public DatiCertificatoMedico() { }

        public DatiCertificatoMedico(XmlNode node)
        {
            FromXml(node);
        }

        public override void ToXml(XmlWriter writer)
        {
            writer.WriteStartElement("cer");
            base.ToXml(writer);
            writer.WriteEndElement();
        }

    }

}
