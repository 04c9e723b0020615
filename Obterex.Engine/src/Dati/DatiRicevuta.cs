/*
 * Holds an entry receipt issued to an athlete or a club, written as a "ricevuta" element, with
 * NomeElenco and AnnullataElenco giving display text for lists.
 */
using System;
using System.Xml;
using Obterex.Engine.Enums;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// Ricevuta di iscrizione
    /// </summary>
    public class DatiRicevuta : DatiSalvaBase
    {
        [SaveXml]
        public int Numero { get; set; }

        /// <summary>
        /// Tipo della ricevuta
        /// </summary>
        [SaveXml]
        public RicevutaType Tipo { get; set; }

        /// <summary>
        /// Pettorale o codice societa
        /// </summary>
        [SaveXml]
        public int Id { get; set; }

        /// <summary>
        /// Nome dell'atleta o della societa
        /// </summary>
        [SaveXml]
        public string Nome { get; set; }

        [SaveXml]
        public string Nazione { get; set; }

        [SaveXml]
        public bool Annullata { get; set; }

        [SaveXml]
        public double Quota { get; set; }

        public string NomeElenco
        {
            get
            {
                // Club receipts prefix the four-digit padded id, so club 12 "Alfa" shows as "0012
                // - Alfa"; athlete receipts show just the name.
                if (Tipo == RicevutaType.Societa) return String.Format("{0:D4} - {1}", Id, Nome);
                else return Nome;
            }
        }

        public string AnnullataElenco
        {
            get
            {
                // Cancelled receipts show "Sì", others an empty string, so the list column stays
                // blank unless cancelled.
                if (Annullata) return "Sì";
                else return "";
            }
        }

        /// <summary>
        /// Only delegates to the base reading, matching ToXml, which adds just the wrapper element.
        /// </summary>
        public override void FromXml(XmlNode data)
        {
            base.FromXml(data);
        }

        public override void ToXml(System.Xml.XmlWriter writer)
        {
            writer.WriteStartElement("ricevuta");
            base.ToXml(writer);
            writer.WriteEndElement();
        }

        public override string ToString()
        {
            return Numero.ToString();
        }
        /// <summary>
        /// Constructors are internal, so receipts are created within the engine; a receipt starts
        /// not cancelled, and the XML constructor applies that before reading the node.
        /// </summary>
        internal DatiRicevuta()
        {
            Annullata = false;
        }
        internal DatiRicevuta(XmlNode node)
            : this()
        {
            FromXml(node);
        }
    }
}
