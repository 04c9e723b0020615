using System;
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// Scarico per percorsi appaiati
    /// </summary>
    public class DatiScarico : DatiSalvaBase
    {
        [SaveXml]
        public bool GiaIscritto { get; set; }

        /// <summary>
        /// Identificativo univoco
        /// </summary>
        [SaveXml(Default = "0")]
        public int MyId { get; set; }

        /// <summary>
        /// Identificativo univoco in stringa
        /// </summary>
        [SaveXml(Default = "0")]
        public string MyGuid { get; set; }

        /// <summary>
        /// Cognome dell'atleta
        /// </summary>
        [SaveXml(Default = "")]
        public string Cognome { get; set; }

        /// <summary>
        /// Nome dell'atleta
        /// </summary>
        [SaveXml(Default = "")]
        public string Nome { get; set; }

        /// <summary>
        /// Numero di telefono onde contattare in caso in caso di necessita
        /// </summary>
        [SaveXml(Default = "")]
        public string Telefono { get; set; }

        /// <summary>
        /// Indirizzo mail
        /// </summary>
        [SaveXml(Default = "")]
        public string Mail { get; set; }

        /// <summary>
        /// Categoria
        /// </summary>
        [SaveXml(Default = "")]
        public string Categoria { get; set; }

        public DatiScarico()
            : base()
        {
            GiaIscritto = false;
            Cognome = "";
            Nome = "";
            Telefono = "";
            Mail = "";
            Categoria = "";
            MyId = 0;
            // Every new entry gets a fresh GUID string; loading from XML replaces it with the
            // saved one.
            MyGuid = Guid.NewGuid().ToString();
        }

        /// <summary>
        /// Defaults are set first, so fields missing from the XML keep them.
        /// </summary>
        internal DatiScarico(XmlNode node)
            : this()
        {
            FromXml(node);
        }


        public override void ToXml(System.Xml.XmlWriter writer)
        {
            writer.WriteStartElement("extra");
            base.ToXml(writer);
            writer.WriteEndElement();
        }

        public override string ToString()
        {
            return String.Format("{0} {1}", Cognome, Nome);
        }
    }
}
