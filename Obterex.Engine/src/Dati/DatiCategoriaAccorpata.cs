/*
 * Holds a merged category: a name and short name, the list of child category names it groups,
 * print options for combined and per-grid output, cancellation details and a Ludico flag. It reads
 * and writes itself as XML. Both constructors call Init first, so the child list exists before
 * anything touches it, and the XML constructor then loads through FromXml. ToXml wraps the base
 * output in an "accorpata" element and appends the child list. FromXml reverses this by letting
 * the base read the node, then reading the list.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using Obterex.Engine.Attributes;

namespace Obterex.Engine.Dati
{
    /// <summary>
    /// Only the child list is handled by hand in FromXml and ToXml. Ordine carries no SaveXml
    /// attribute, unlike the other settings.
    /// </summary>
    public class DatiCategoriaAccorpata : DatiSalvaBase, ICategoria
    {
        // ==================================================================================
        /// <summary>
        /// Nome della categoria comprensiva delle categorie figlie
        /// </summary>
        [SaveXml]
        public string Nome { get; set; }
        // ----------------------------------------------------------------------------------
        /// <summary>
        /// Breve nome della categoria comprensiva delle categorie figlie
        /// </summary>
        [SaveXml]
        public string NomeBreve { get; set; }
        // ----------------------------------------------------------------------------------
        public List<string> Categorie { get; private set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default="False")]
        public bool StampaGriglia { get; set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default = "False")]
        public bool StampaClassifica { get; set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default = "False")]
        public bool StampaGriglieSingole { get; set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default = "False")]
        public bool StampaClassificheSingole { get; set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default = "True")]
        public bool StampaNomeGriglie { get; set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default = "False")]
        public bool Annullata { get; set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default = "")]
        public string TestoAnnullata { get; set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default = "")]
        public string MotivoAnnullata { get; set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default = "False")]
        public bool AnnullataNC { get; set; }
        // ----------------------------------------------------------------------------------
        [SaveXml(Default = "False")]
        public bool Ludico { get; set; }
        // ----------------------------------------------------------------------------------
        /// <summary>
        /// Ordine per l'elenco completo delle categorie
        /// </summary>
        public int Ordine { get; set; }
        // ==================================================================================
        #region Metodi
        public override void FromXml(XmlNode data)
        {
            // The base reads first, then the child list is taken from the "Categorie" entry of the
            // same node.
            base.FromXml(data);
            // This assignment replaces the empty list made by Init rather than adding to it.
            this.Categorie = GetListString("Categorie", data);
        }
        // ----------------------------------------------------------------------------------
        public override void ToXml(XmlWriter writer)
        {
            // base.ToXml writes inside this element, so WriteEndElement must come after both the
            // base output and the list.
            writer.WriteStartElement("accorpata");
            base.ToXml(writer);
            // An empty list writes no "Categorie" entry at all, so a category with no children
            // produces only the base output inside the element.
            if (Categorie.Count > 0)
            {
                // The count passed equals the array length, so every child name is written.
                WriterArray(writer, "Categorie", Categorie.ToArray(), Categorie.Count);
            }
            writer.WriteEndElement();
        }
        // ----------------------------------------------------------------------------------
        public override string ToString()
        {
            // Returns null when Nome was never set, as in an instance built with the parameterless
            // constructor.
            return this.Nome;
        }
        #endregion
        // ==================================================================================
        #region Costruttori
        public DatiCategoriaAccorpata()
        {
            this.Init();
        }
        // ----------------------------------------------------------------------------------
        public DatiCategoriaAccorpata(XmlNode node)
        {
            // Init must run before FromXml so that Categorie is already a valid list and the flags
            // hold their defaults before the node is read.
            this.Init();
            this.FromXml(node);
        }
        // ----------------------------------------------------------------------------------
        private void Init()
        {
            // The defaults set here match the SaveXml Default values: every print flag is false
            // except StampaNomeGriglie, which is true.
            this.Categorie = new List<string>();          
            this.StampaClassifica = false;
            this.StampaGriglia = false;
            this.StampaClassificheSingole = false;
            this.StampaGriglieSingole = false;
            this.StampaNomeGriglie = true;
            this.Ludico = false;
        }
        // ----------------------------------------------------------------------------------
        #endregion
    }
}
